''' <summary>
''' Shows a tree of groups in which the user picks where a data record, several records or a whole
''' group should be moved. The mode and the source come from Grund.Form19View, Grund.TreeGRA and
''' related fields. Tree_Load builds the nodes from Grund.TreeU and registers each one in Treekeys.
''' Every selection or edit of the new-group box stores iNode and runs Form19_Refresh, which
''' rebuilds the target path in TextGRA and decides whether But_SET may be pressed. But_SET_Click
''' writes the result to Grund.Form19GRA, Form19GRP and Form19Ant and then closes. Form19Ant is
''' reset at load, so it is True after closing only when the move was accepted.
''' </summary>
Public Class Form19
    ''' <summary>
    ''' Stays False until Form19_Load has finished. While it is False, Form19_Refresh updates only
    ''' the path text and skips the But_SET checks; this is the case for the selection that
    ''' Tree_Select makes during Tree_Load.
    ''' </summary>
    Private iStart As Boolean
    ''' <summary>
    ''' Maps Grund.ROOTKEY plus a node's path key to its TreeNode. AddNode fills it and GetNode
    ''' reads it. Hashtable.Add raises an error on a duplicate key, and Tree_Load's On Error Resume
    ''' Next skips it; that node then stays in the tree but cannot be reached through GetNode.
    ''' </summary>
    Private ReadOnly Treekeys As New Hashtable
    ''' <summary>
    ''' The node last reported by AfterSelect. While it is Nothing, Form19_Refresh disables the
    ''' group box and But_SET, and the expand and collapse buttons do nothing.
    ''' </summary>
    Private iNode As TreeNode
    Private Sub Form19_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Set here and reset only in Form19_FormClosing, so it is True for as long as the dialog
        ' is open.
        Grund.InWork = True
        ' False moves data records, and the title names either the one record DATA(DataIndex) or
        ' several records. True moves a group, which hides the new-group input and moves the lower
        ' controls down.
        Select Case Grund.Form19View
            Case False
                If Grund.Form19All = False Then
                    Me.Text = "Datensatz " & Grund.ANF & Grund.DATA(Grund.DataIndex).BEZ & Grund.ANF & " verschieben nach ..."
                Else
                    Me.Text = "Mehrere Datensätze verschieben nach ..."
                End If
                ' The tree height is taken from Bez01.Top minus 24, so it adapts to the designer
                ' position of the label.
                TreeView1.Height = Bez01.Top - 24
            Case True
                Me.Text = "Gruppe " & Grund.ANF & Grund.TreeGRP & Grund.ANF & " verschieben nach ..."
                TextGRP.Visible = False
                IconGRP.Visible = False
                Bez02.Visible = False
                ' In group mode TextGRA is placed 10 px above Dunkel and Bez01 2 px above TextGRA.
                ' The tree height is then derived again, and both tree buttons are placed 2 px
                ' below the tree's new bottom edge.
                TextGRA.Top = Dunkel.Top - TextGRA.Height - 10
                Bez01.Top = TextGRA.Top - Bez01.Height - 2
                TreeView1.Height = Bez01.Top - 24
                But_TreeOpen.Top = TreeView1.Height + TreeView1.Top + 2
                But_TreeClose.Top = TreeView1.Height + TreeView1.Top + 2
        End Select
        ' Reset so that a caller reading it after the dialog closes sees True only if
        ' But_SET_Click accepted the move.
        Grund.Form19Ant = False
        TreeView1.ShowLines = Grund.ASet.f7_chkLines
        TreeView1.ShowPlusMinus = Grund.ASet.f7_ChkPlusMinus
        ' The image list is filled before Tree_Load assigns image indices and before Tree_Select
        ' raises AfterSelect. iStart is set last, so these load-time events skip the But_SET
        ' checks.
        Set_Color()
        Qiuck_Info()
        DataBase_Imagelist()
        Tree_Load()
        iStart = True
    End Sub

    Private Sub Form19_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Grund.InWork = False
    End Sub

    Private Sub Form19_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    ''' <summary>
    ''' TextGRA becomes AddBackS of the node's FullPath, followed by AddBackS of TextGRP when a new
    ''' group name has been typed. After load, the mode-specific rules below set But_SET. In data
    ''' mode rDel counts the reasons to block the move, and any count above zero keeps the button
    ''' disabled.
    ''' </summary>
    Private Sub Form19_Refresh()
        If iNode IsNot Nothing Then
            If TextGRP.Text = "" Then
                TextGRA.Text = Grund.AddBackS(iNode.FullPath)
            Else
                TextGRA.Text = Grund.AddBackS(iNode.FullPath) & Grund.AddBackS(TextGRP.Text)
            End If
            Dim TRDgelID, TextGRPSP As String
            ' The selected node counts as one and each ancestor adds one, so the root is level 1
            ' and a child of the root is level 2.
            Dim xLevel As Integer = GetNodeLevel(iNode)
            If iStart = True Then
                Select Case Grund.Form19View
                    Case False ' Daten----------------------------------
                        Dim rDel As Integer = 0
                        But_SET.Enabled = False
                        ' Below level 10 no further subgroup may be created, so the typed name is
                        ' cleared. Clearing a non-empty box raises TextChanged, which runs this
                        ' method once more with an empty box.
                        If xLevel > 10 Then
                            TextGRP.Text = ""
                            TextGRP.Enabled = False
                        Else
                            TextGRP.Enabled = True
                        End If
                        ' With no new name, the target key is TextGRA passed through Tree_NoBez.
                        ' The move is allowed only if that key differs from the source
                        ' Grund.TreeGRA and TextGRA is not Grund.ROOTBEZ.
                        If TextGRP.Text.Trim = "" Then
                            TRDgelID = Grund.Tree_NoBez(TextGRA.Text, False)
                            If Grund.TreeGRA <> TRDgelID Then
                                If TextGRA.Text = Grund.ROOTBEZ Then rDel = rDel + 1
                                If rDel = 0 Then But_SET.Enabled = True
                            End If
                        Else
                            ' With a new name, the key is the node path through Tree_NoBez plus
                            ' the trimmed name. It is blocked if empty, if equal to the source, or
                            ' if the name contains "Papierkorb" or Grund.ROOTDB. Both text tests
                            ' ignore case.
                            TextGRPSP = Grund.AddBackS(TextGRP.Text.Trim)
                            TRDgelID = Grund.Tree_NoBez(Grund.AddBackS(iNode.FullPath), False) & TextGRPSP
                            If TRDgelID <> "" And Grund.TreeGRA <> TRDgelID Then
                                If InStr(TextGRP.Text, "Papierkorb", CompareMethod.Text) > 0 Then rDel = rDel + 1
                                If InStr(TextGRP.Text, Grund.ROOTDB, CompareMethod.Text) > 0 Then rDel = rDel + 1
                                If rDel = 0 Then But_SET.Enabled = True
                            End If
                        End If
                    Case True 'Gruppen**************************
                        ' Group mode: the target level plus the moved group's depth Grund.TreeLEV
                        ' may not exceed 10. For example, level 8 plus TreeLEV 3 gives 11, which
                        ' is blocked. Next, a target whose path contains the source path is
                        ' rejected; this test is a case-insensitive substring match. A node whose
                        ' text equals Grund.TreePAR is also rejected, as is a target where
                        ' NodeHash_Exist finds the group name already present.
                        If xLevel + Grund.TreeLEV > 10 Then
                            But_SET.Enabled = False
                        Else
                            If InStr(TextGRA.Text, Grund.TreeGRA, CompareMethod.Text) > 0 Then
                                But_SET.Enabled = False
                            Else
                                If iNode.Text = Grund.TreePAR Then
                                    But_SET.Enabled = False
                                Else
                                    If Grund.NodeHash_Exist(TextGRA.Text, Grund.TreeGRP) = False Then
                                        But_SET.Enabled = True
                                    Else
                                        But_SET.Enabled = False
                                    End If
                                End If
                            End If
                        End If
                End Select
            End If
        Else
            ' Without a selected node there is no target, so the name input and the OK button are
            ' both disabled.
            TextGRP.Text = ""
            TextGRP.Enabled = False
            But_SET.Enabled = False
        End If
    End Sub

    ' Hilfsprogramme bereitstellen
    Private Sub DataBase_Imagelist()
        ' The add order fixes the indices used by the tree handlers: 9 for the root, 10 and 11 for
        ' closed and open groups, and 12 and 13 for the Papierkorb branch. The nine colour images
        ' are added twice, at 19–27 and at 28–36. Form22ImageCount therefore records 28, where the
        ' second block starts, and an index in the first block plus nine gives the same image in
        ' the second.
        DataImages.Images.Clear()
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(My.Resources.tree_t001)
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(My.Resources.ad_016)
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        DataImages.Images.Add(Grund.ImgOrd16(9))
        DataImages.Images.Add(Grund.ImgOrd16(9))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        ' Node-Design-------------------------------
        DataImages.Images.Add(My.Resources.minus_16)
        DataImages.Images.Add(My.Resources.dat_top_16)
        DataImages.Images.Add(My.Resources.dat_down_16)
        DataImages.Images.Add(My.Resources.dat_null_16)
        DataImages.Images.Add(Grund.ImgOrd16(5))
        DataImages.Images.Add(Grund.ImgOrd16(2))
        DataImages.Images.Add(Grund.ImgOrd16(3))
        DataImages.Images.Add(Grund.ImgOrd16(4))
        DataImages.Images.Add(Grund.ImgOrd16(1))
        DataImages.Images.Add(Grund.ImgOrd16(6))
        DataImages.Images.Add(Grund.ImgOrd16(7))
        DataImages.Images.Add(Grund.ImgOrd16(8))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        Grund.Form22ImageCount = DataImages.Images.Count
        DataImages.Images.Add(Grund.ImgOrd16(5))
        DataImages.Images.Add(Grund.ImgOrd16(2))
        DataImages.Images.Add(Grund.ImgOrd16(3))
        DataImages.Images.Add(Grund.ImgOrd16(4))
        DataImages.Images.Add(Grund.ImgOrd16(1))
        DataImages.Images.Add(Grund.ImgOrd16(6))
        DataImages.Images.Add(Grund.ImgOrd16(7))
        DataImages.Images.Add(Grund.ImgOrd16(8))
        DataImages.Images.Add(Grund.ImgOrd16(0))
        IconGRP.Image = Grund.ImgOrd24(0)
    End Sub
    ''' <summary>
    ''' Dark mode replaces the tree, text box and button colours. Otherwise those controls keep
    ''' their designer colours, and only the form and label backgrounds follow the settings.
    ''' </summary>
    Private Sub Set_Color()
        BackColor = Grund.ASet.f7_Color0
        Dunkel.BackColor = Grund.ASet.f7_Color3
        LabCopyright.BackColor = Grund.ASet.f7_Color3
        Bez01.BackColor = Grund.ASet.f7_Color0
        Bez02.BackColor = Grund.ASet.f7_Color0
        If Grund.ASet.f1_DarkMode = True Then
            TreeView1.BackColor = Color.FromArgb(10, 10, 10)
            TreeView1.ForeColor = Color.White
            TextGRA.BackColor = Grund.ASet.f7_Color0
            TextGRA.ForeColor = Grund.ASet.f7_Color1
            TextGRP.BackColor = Grund.ASet.f7_Color0
            TextGRP.ForeColor = Grund.ASet.f7_Color2
            But_SET.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_SET.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_SET.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
        End If
    End Sub
    ''' <summary>
    ''' Tooltips are set only when the quick-info setting is on; otherwise the tooltip component is
    ''' deactivated as a whole.
    ''' </summary>
    Private Sub Qiuck_Info()
        If Grund.ASet.f7_chkQuickInfo = True Then
            ToolTipE.Active = True
            ToolTipE.SetToolTip(TreeView1, "Entscheiden Sie sich für eine Zielgruppe ...")
            ToolTipE.SetToolTip(But_TreeClose, "Struktur reduzieren ...")
            ToolTipE.SetToolTip(But_TreeOpen, "Struktur erweitern ...")
            ToolTipE.SetToolTip(TextGRA, "Ihre Zielgruppe ...")
        Else
            ToolTipE.Active = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen target in Grund and closes the dialog, or stays open when the group move
    ''' is refused or the merge is declined. On Error Resume Next lets any runtime error in these
    ''' steps pass, so Close is still reached. If no node is selected, nothing is written.
    ''' </summary>
    Private Sub But_SET_Click(sender As Object, e As EventArgs) Handles But_SET.Click
        Dim rOK, rInputGRP, rGruppe As String
        On Error Resume Next
        If iNode Is Nothing Then Exit Sub

        ' TextGRA already contains any typed group name, so in data mode Form19GRA includes that
        ' new group as well.
        rOK = Grund.Tree_NoBez(TextGRA.Text, False)
        Grund.Form19GRA = rOK
        Select Case Grund.Form19View
            Case False
                ' The group name is the selected node's text when nothing was typed. Otherwise it
                ' is FileExactName of the trimmed input, and "Neue Gruppe" is used if that returns
                ' an empty string.
                If TextGRP.Text = "" Then
                    rGruppe = iNode.Text
                Else
                    rGruppe = Grund.FileExactName(TextGRP.Text.Trim)
                    If rGruppe = "" Then rGruppe = "Neue Gruppe"
                End If
                Grund.Form19GRP = rGruppe
                Grund.Form19Ant = True
            Case True
                Grund.Form19GRP = ""
                ' The source is compared with the target plus the group's own name. A match means
                ' the group would land where it already is, so a message is shown and the dialog
                ' stays open with Form19Ant still False.
                rInputGRP = Grund.TreeGRA
                If rInputGRP = Grund.Form19GRA & Grund.AddBackS(Grund.TreeGRP) Then
                    Grund.MSG_SHOW(Me, 1, 3, 1, "Quelle und Ziel sind identisch. Die Gruppe kann nicht verschoben werden.", "")
                    Exit Sub
                Else
                    ' If the group already exists at the target, the user is asked whether to
                    ' merge. Answering NEIN returns early, which leaves Form19Ant False and keeps
                    ' the dialog open.
                    If Grund.GRP_Exists(Grund.Form19GRA & Grund.AddBackS(Grund.TreeGRP)) = True Then
                        If Grund.MSG_SHOW(Me, 3, 2, 1, "Die Gruppe " & Grund.ANF & Grund.TreeGRP & Grund.ANF & " existiert bereits im Ziel. Möchten Sie die Gruppen zusammenführen?.", "") = Grund.NEIN Then Exit Sub
                        Grund.Form19Ant = True
                    Else
                        Grund.Form19Ant = True
                    End If
                End If
        End Select
        Me.Close()
        On Error GoTo 0
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Close()
    End Sub

    ''' <summary>
    ''' AfterCollapse and AfterExpand share one rule for SelectedImageIndex. Tag 20000, the root,
    ''' uses 9. Tags 10000–19999 are groups: a path starting with "Papierkorb\" uses 13 when open
    ''' and 12 when closed. Without colour entries (tCOL = 0) a group uses 11 or 10. Otherwise
    ''' Tree_NodeColor picks the image. Other tags are left unchanged.
    ''' </summary>
    Private Sub TreeView1_AfterCollapse(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterCollapse
        Dim myCheck As Integer = CInt(e.Node.Tag)
        Select Case myCheck
            Case Is = 20000
                If e.Node.SelectedImageIndex <> 9 Then e.Node.SelectedImageIndex = 9
            Case 10000 To 19999
                Dim rNode As String = Grund.Tree_NoBez(e.Node.FullPath, False)
                ' This test is a prefix match on the Tree_NoBez path, while Tree_SymbolGRPImageID
                ' checks whether FullPath contains the word anywhere.
                If rNode.StartsWith("Papierkorb" & "\") = True Then
                    If e.Node.IsExpanded = True Then
                        If e.Node.SelectedImageIndex <> 13 Then e.Node.SelectedImageIndex = 13
                    Else
                        If e.Node.SelectedImageIndex <> 12 Then e.Node.SelectedImageIndex = 12
                    End If
                Else
                    If Grund.tCOL = 0 Then
                        If e.Node.IsExpanded = True Then
                            If e.Node.SelectedImageIndex <> 11 Then e.Node.SelectedImageIndex = 11
                        Else
                            If e.Node.SelectedImageIndex <> 10 Then e.Node.SelectedImageIndex = 10
                        End If
                    Else
                        If e.Node.IsExpanded = True Then
                            e.Node.SelectedImageIndex = Tree_NodeColor(rNode, 1)
                        Else
                            e.Node.SelectedImageIndex = Tree_NodeColor(rNode, 0)
                        End If
                    End If
                End If
        End Select
    End Sub

    Private Sub TreeView1_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterExpand
        Dim myCheck As Integer = CInt(e.Node.Tag)
        Select Case myCheck
            Case Is = 20000
                If e.Node.SelectedImageIndex <> 9 Then e.Node.SelectedImageIndex = 9
            Case 10000 To 19999
                Dim rNode As String = Grund.Tree_NoBez(e.Node.FullPath, False)
                If rNode.StartsWith("Papierkorb" & "\") = True Then
                    If e.Node.IsExpanded = True Then
                        If e.Node.SelectedImageIndex <> 13 Then e.Node.SelectedImageIndex = 13
                    Else
                        If e.Node.SelectedImageIndex <> 12 Then e.Node.SelectedImageIndex = 12
                    End If
                Else
                    If Grund.tCOL = 0 Then
                        If e.Node.IsExpanded = True Then
                            If e.Node.SelectedImageIndex <> 11 Then e.Node.SelectedImageIndex = 11
                        Else
                            If e.Node.SelectedImageIndex <> 10 Then e.Node.SelectedImageIndex = 10
                        End If
                    Else
                        If e.Node.IsExpanded = True Then
                            e.Node.SelectedImageIndex = Tree_NodeColor(rNode, 1)
                        Else
                            e.Node.SelectedImageIndex = Tree_NodeColor(rNode, 0)
                        End If
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Stores the node and refreshes the target before the icons are updated. Selecting the root
    ''' expands it. Selecting a group sets its selected icon and then runs Tree_SymbolGRPImageID,
    ''' which recomputes the normal icons of all groups. On Error Resume Next skips any failure in
    ''' these steps.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim myCheck As Integer
        On Error Resume Next
        iNode = e.Node
        Form19_Refresh()
        myCheck = CInt(e.Node.Tag)
        Select Case myCheck
            Case Is = 20000
                Cursor = Cursors.WaitCursor
                e.Node.SelectedImageIndex = 9
                Cursor = Cursors.Default
                If Not e.Node.IsExpanded Then
                    e.Node.Expand()
                End If
            Case 10000 To 19999
                Cursor = Cursors.WaitCursor
                Dim rNode As String = Grund.Tree_NoBez(e.Node.FullPath, False)
                If rNode.StartsWith("Papierkorb" & "\") = True Then
                    If e.Node.IsExpanded = True Then
                        If e.Node.SelectedImageIndex <> 13 Then e.Node.SelectedImageIndex = 13
                    Else
                        If e.Node.SelectedImageIndex <> 12 Then e.Node.SelectedImageIndex = 12
                    End If
                Else
                    If Grund.tCOL = 0 Then
                        If e.Node.IsExpanded = True Then
                            If e.Node.SelectedImageIndex <> 11 Then e.Node.SelectedImageIndex = 11
                        Else
                            If e.Node.SelectedImageIndex <> 10 Then e.Node.SelectedImageIndex = 10
                        End If
                    Else
                        If e.Node.IsExpanded = True Then
                            e.Node.SelectedImageIndex = Tree_NodeColor(rNode, 1)
                        Else
                            e.Node.SelectedImageIndex = Tree_NodeColor(rNode, 0)
                        End If
                    End If
                End If
                ' Recomputes ImageIndex for every group node, not only the one just selected,
                ' because the image of each node depends on its own expanded state.
                Tree_SymbolGRPImageID()
                Cursor = Cursors.Default
        End Select
        On Error GoTo 0
    End Sub

    Private Sub TreeView1_DoubleClick(sender As Object, e As EventArgs) Handles TreeView1.DoubleClick
        ' Expands the root node only, whatever node was double-clicked.
        TreeView1.Nodes(0).Expand()
    End Sub

    ''' <summary>
    ''' TreeView does not select a node on a right click by default, so both buttons select the node
    ''' under the pointer at once. This applies only to tags 10000–20000, the groups and the root.
    ''' </summary>
    Private Sub TreeView1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TreeView1.MouseDown
        Dim selNode As TreeNode = TreeView1.GetNodeAt(e.X, e.Y)
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Right
                If selNode IsNot Nothing Then
                    Dim Tagchk As Integer = CInt(selNode.Tag)
                    If Tagchk >= 10000 And Tagchk <= 20000 Then
                        TreeView1.SelectedNode = selNode
                    End If
                End If
            Case Windows.Forms.MouseButtons.Left
                If selNode IsNot Nothing Then
                    Dim Tagchk As Integer = CInt(selNode.Tag)
                    If Tagchk >= 10000 And Tagchk <= 20000 Then
                        TreeView1.SelectedNode = selNode
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Clicking the node that is already selected raises no AfterSelect, so this refreshes the
    ''' group icons here as well.
    ''' </summary>
    Private Sub TreeView1_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If CInt(e.Node.Tag) >= 10000 And CInt(e.Node.Tag) <= 20000 Then
                TreeView1.SelectedNode = e.Node
                Tree_SymbolGRPImageID()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the tree from scratch inside BeginUpdate and EndUpdate. The root gets key "" with
    ''' tag 20000 and image 9. Each TreeU entry whose TagIndex is above 9999 is placed under the
    ''' node found by its SmallPath, so parent entries must come before their children in TreeU.
    ''' When TAnz is 0, the Nodes(0) call raises an error that Resume Next skips, and Tree_Select
    ''' still runs.
    ''' </summary>
    Private Sub Tree_Load()
        On Error Resume Next
        Dim tKNO As TreeNodeCollection
        TreeView1.BeginUpdate()
        Treekeys.Clear()
        TreeView1.Nodes.Clear()
        If Grund.TAnz > 0 Then
            tKNO = TreeView1.Nodes
            AddNode(Grund.ROOTDB, "", 20000, 9, tKNO)
            For Zei As Integer = 1 To Grund.TAnz
                If Grund.TreeU(Zei).TagIndex > 9999 Then
                    tKNO = GetNode(Grund.TreeU(Zei).SmallPath).Nodes
                    AddNode(Grund.TreeU(Zei).Text, Grund.TreeU(Zei).FullPath, Grund.TreeU(Zei).TagIndex, Grund.TreeU(Zei).Image, tKNO)
                End If
            Next
        End If
        TreeView1.EndUpdate()
        TreeView1.Nodes(0).Expand()
        Tree_Select()
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Chooses the starting node. In data mode with records, a positive DataIndex selects the node
    ''' at Form19GRA and otherwise the root is selected. In group mode the source group
    ''' Grund.TreeGRA is selected. A missing key makes GetNode return Nothing, so EnsureVisible
    ''' raises an error. Err.Number then triggers the root fallback, which needs DataSumme above 0.
    ''' Each selection raises AfterSelect while iStart is still False.
    ''' </summary>
    Private Sub Tree_Select()
        Dim iGRA As TreeNode
        On Error Resume Next
        If TreeView1.Nodes.Item(0) IsNot Nothing Then
            Select Case Grund.Form19View
                Case False '/ Daten 
                    If Grund.DataSumme > 0 Then
                        If Grund.DataIndex > 0 Then
                            iGRA = GetNode(Grund.Form19GRA)
                            TreeView1.SelectedNode = iGRA
                            TreeView1.SelectedNode.EnsureVisible()
                            If TreeView1.CanFocus Then TreeView1.Focus()
                        Else
                            TreeView1.SelectedNode = TreeView1.Nodes(0)
                            TreeView1.SelectedNode.Expand()
                            TreeView1.SelectedNode.EnsureVisible()
                            If TreeView1.CanFocus Then TreeView1.Focus()
                        End If
                    End If
                Case True ' Gruppen *****************
                    If Grund.TreeGRA <> "" Then
                        iGRA = GetNode(Grund.TreeGRA)
                        TreeView1.SelectedNode = iGRA
                        TreeView1.SelectedNode.EnsureVisible()
                        If TreeView1.CanFocus Then TreeView1.Focus()
                    End If
            End Select
        End If
        If Err.Number > 0 Then
            If Grund.DataSumme > 0 Then
                TreeView1.SelectedNode = TreeView1.Nodes(0)
                TreeView1.SelectedNode.Expand()
                TreeView1.SelectedNode.EnsureVisible()
                If TreeView1.CanFocus Then TreeView1.Focus()
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Adds the node to the given collection and then registers it under ROOTKEY plus xKey. The key
    ''' is a path, not the title, so two groups with the same title under different parents do not
    ''' collide.
    ''' </summary>
    Private Function AddNode(ByVal xTitle As String, ByVal xKey As String, ByVal xIndex As Integer, ByVal ImageIndex As Integer, ByVal nodes As TreeNodeCollection) As TreeNode
        Dim tNode As TreeNode
        tNode = nodes.Add(xTitle)
        tNode.Tag = xIndex
        tNode.Text = xTitle
        tNode.ImageIndex = ImageIndex
        Treekeys.Add(Grund.ROOTKEY + xKey, tNode)
        AddNode = tNode
    End Function
    Private Function GetNode(ByVal ckey As String) As TreeNode
        ' Hashtable returns Nothing for an unknown key, so callers must handle a missing node.
        GetNode = CType(Treekeys.Item(Grund.ROOTKEY + ckey), TreeNode)
    End Function
    ''' <summary>
    ''' The node passed in must not be Nothing, because its Parent is read before the loop test.
    ''' </summary>
    Private Function GetNodeLevel(ByVal Node As TreeNode) As Integer
        Dim level As Integer = 0
        Do
            level += 1
            Node = Node.Parent
        Loop Until Node Is Nothing
        GetNodeLevel = level
    End Function
    ''' <summary>
    ''' ArtC 1 means expanded and 0 means collapsed, with 11 and 10 as the defaults. The search runs
    ''' through tColor(1..tCOL) for an exact iName match, and the first match wins. A match returns
    ''' its Image when collapsed, or Image plus Grund.ImageCountFolder when expanded. For example, a
    ''' match with Image 20 and ArtC 0 gives 20. An ArtC other than 0 or 1 always returns 10.
    ''' </summary>
    Private Function Tree_NodeColor(ByVal TreeGRC As String, ByVal ArtC As Integer) As Integer
        Dim NodeImage, cID As Integer
        Select Case ArtC
            Case Is = 1
                NodeImage = 11
            Case Else
                NodeImage = 10
        End Select
        If Grund.tCOL > 0 Then
            For cNr As Integer = 1 To Grund.tCOL
                If TreeGRC = Grund.tColor(cNr).iName Then
                    cID = cNr
                    Exit For
                End If
            Next
            If cID > 0 Then
                Select Case ArtC
                    Case 0
                        NodeImage = Grund.tColor(cID).Image
                    Case 1
                        NodeImage = Grund.tColor(cID).Image + Grund.ImageCountFolder
                End Select
            End If
        End If
        Tree_NodeColor = NodeImage
    End Function
    ''' <summary>
    ''' Sets the unselected icon (ImageIndex) of every group node, using the same Papierkorb and
    ''' colour rules as the selected icons. Nodes are looked up by AddBackS of each TreeU FullPath.
    ''' Resume Next skips any entry whose lookup fails and keeps looping.
    ''' </summary>
    Private Sub Tree_SymbolGRPImageID()
        On Error Resume Next
        Dim RootX As Integer
        Dim RootY As TreeNode
        Dim TreeImage As Integer
        For RootX = 1 To Grund.TAnz
            Dim TagIndex As Integer = Grund.TreeU(RootX).TagIndex
            If TagIndex >= 10000 And TagIndex <= 19999 Then
                RootY = GetNode(Grund.AddBackS(Grund.TreeU(RootX).FullPath))
                If RootY.FullPath.Contains("Papierkorb") Then
                    If RootY.IsExpanded Then
                        TreeImage = 13
                    Else
                        TreeImage = 12
                    End If
                Else
                    If RootY.IsExpanded Then
                        TreeImage = Tree_NodeColor(Grund.AddBackS(Grund.TreeU(RootX).FullPath), 1)
                    Else
                        TreeImage = Tree_NodeColor(Grund.AddBackS(Grund.TreeU(RootX).FullPath), 0)
                    End If
                End If
                RootY.ImageIndex = TreeImage
            End If
        Next
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Restores the resting colours of the name box for the current theme after the highlight set
    ''' in GotFocus.
    ''' </summary>
    Private Sub TextGRP_LostFocus(sender As Object, e As EventArgs) Handles TextGRP.LostFocus
        If Grund.ASet.f1_DarkMode = True Then
            TextGRP.BackColor = Grund.ASet.f7_Color0
            TextGRP.ForeColor = Grund.ASet.f7_Color2
        Else
            TextGRP.BackColor = Color.WhiteSmoke
            TextGRP.ForeColor = Color.Black
        End If
    End Sub
    Private Sub TextGRP_GotFocus(sender As Object, e As EventArgs) Handles TextGRP.GotFocus
        If Grund.ASet.f1_DarkMode = True Then
            TextGRP.BackColor = Color.White
            TextGRP.ForeColor = Color.Black
        Else
            TextGRP.BackColor = Color.White
            TextGRP.ForeColor = Color.RoyalBlue
        End If
    End Sub
    ''' <summary>
    ''' Each keystroke reruns the checks, so But_SET follows the typed name at once.
    ''' </summary>
    Private Sub TextGRP_TextChanged(sender As Object, e As EventArgs) Handles TextGRP.TextChanged
        Form19_Refresh()
    End Sub
    ''' <summary>
    ''' Enter calls the OK handler directly, but only while But_SET is enabled. Handled
    ''' suppresses the key.
    ''' </summary>
    Private Sub TextGRP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextGRP.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            If But_SET.Enabled Then But_SET_Click(TextGRP, e)
        End If
    End Sub

    ''' <summary>
    ''' The button is disabled while ExpandAll runs, because AfterExpand fires for every node. The
    ''' previous selection is then restored and scrolled into view.
    ''' </summary>
    Private Sub But_TreeOpen_Click(sender As Object, e As EventArgs) Handles But_TreeOpen.Click
        But_TreeOpen.Enabled = False
        If iNode IsNot Nothing Then
            TreeView1.ExpandAll()
            TreeView1.SelectedNode = iNode
            TreeView1.SelectedNode.EnsureVisible()
            If TreeView1.CanFocus = True Then TreeView1.Focus()
        End If
        But_TreeOpen.Enabled = True
    End Sub

    ''' <summary>
    ''' After collapsing, the root is selected, which raises AfterSelect and makes the root the new
    ''' iNode and target.
    ''' </summary>
    Private Sub But_TreeClose_Click(sender As Object, e As EventArgs) Handles But_TreeClose.Click
        But_TreeClose.Enabled = False
        If iNode IsNot Nothing Then
            TreeView1.CollapseAll()
            TreeView1.SelectedNode = TreeView1.Nodes(0)
            TreeView1.SelectedNode.EnsureVisible()
            If TreeView1.CanFocus = True Then TreeView1.Focus()
        End If
        But_TreeClose.Enabled = True
    End Sub

End Class
