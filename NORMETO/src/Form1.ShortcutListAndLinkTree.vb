' Builds a pop-up panel, PanelKurz, over the left pane of Split1 that lists records from the
' shared 1-based DATA array (1 to DataSumme). Records can be listed by the first letter or a
' substring of BEZ, by Wohnort, as the ten most recently changed, or as a tree of records that
' carry links. Each list item and record node keeps its DATA index in Tag, so a selection maps
' straight back to a record. The loaders fill ListKurz or TreeLnk, size and place the panel,
' darken TreeView1 and call Ani_Kurz. Clicks on the panel, its caption or the surrounding menus
' and bars, or TreeLnk losing focus, hide it again and return focus to TreeView1.
Imports normeto.Grund
Imports normeto.My.Resources
Imports System.IO.File
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.ListViewItem
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports normeto.Form1
Imports System.Timers

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "ListKurz"

    ''' <summary>
    ''' Fills ListKurz with every record when SearchString is "*", otherwise with records whose BEZ
    ''' starts with SearchString (SearchLetter True, case-insensitive) or contains it anywhere (text
    ''' comparison). On Error Resume Next means any failing step is skipped and the method carries
    ''' on, so the panel can show partly filled.
    ''' </summary>
    Private Sub ListKurz_Load(SearchString As String, Optional SearchLetter As Boolean = True)
        On Error Resume Next
        If DataSumme = 0 Then Exit Sub
        NoFastMouse = False
        Me.Cursor = Cursors.WaitCursor
        If SearchString = "*" Then PanelTaste.Text = "Alle Datensätze (" & DataSumme & ") von A-Z" Else PanelTaste.Text = SearchString & " (" & ListKurz.Items.Count & ")"
        PanelTaste.Refresh()

        TreeLnk.Visible = False

        ListKurz.Visible = True
        ListKurz.BeginUpdate()
        ListKurz.Items.Clear()

        Dim i As Integer
        For i = 1 To DataSumme
            Dim li As ListViewItem
            If SearchString = "*" Then
                ' Items are added in DATA order, so for "*" list position p always holds record
                ' p+1; the selection code below depends on this.
                li = New ListViewItem(New String() {DATA(i).BEZ}, DATA(i).ART) With {.Tag = i}
                Dim litem As ListViewItem() = {li}
                ListKurz.Items.AddRange(litem)
            Else
                If SearchLetter = True Then
                    If Mid(DATA(i).BEZ, 1, 1).ToUpper = SearchString.ToUpper Then
                        li = New ListViewItem(New String() {DATA(i).BEZ}, DATA(i).ART) With {.Tag = i}
                        Dim litem As ListViewItem() = {li}
                        ListKurz.Items.AddRange(litem)
                    End If
                Else
                    If InStr(DATA(i).BEZ, SearchString, CompareMethod.Text) > 0 Then
                        li = New ListViewItem(New String() {DATA(i).BEZ, ""}, DATA(i).ART) With {.Tag = i}
                        Dim litem As ListViewItem() = {li}
                        ListKurz.Items.AddRange(litem)
                    End If
                End If
            End If
        Next

        ListKurz.EndUpdate()

        ' With no matches the panel is hidden and the current DataIndex is left unchanged.
        If ListKurz.Items.Count > 0 Then
            ' For a ListView, column width -1 sizes to the longest entry and -2 sizes to the
            ' header, stretching the last column to fill the remaining width.
            ListKurz.Columns(0).Width = -1
            ListKurz.Columns(1).Width = -2

            ' A filtered search makes its first hit the current record straight away.
            If SearchString <> "*" Then DataIndex = ListKurz.Items(0).Tag

            PanelTaste.Text = "Suche ..."

            PanelKurz.Left = 0
            PanelKurz.Width = Split1.Panel1.Width
            Dim h As Int32 = Split1.Panel1.Height - PanelA.Height
            ' Height is one row per item plus one spare row plus the list's top offset, capped at
            ' 2.6/4 (65 %) of h. Example: rows of 20 px, 5 hits, ListKurz.Top 24 gives 144; with h
            ' = 400 the cap is 260, so the panel is 144 px high.
            If ListKurz.Items(0).Bounds.Height * (ListKurz.Items.Count + 1) + ListKurz.Top < CInt(h / 4 * 2.6) Then
                PanelKurz.Height = ListKurz.Items(0).Bounds.Height * (ListKurz.Items.Count + 1) + ListKurz.Top
            Else
                PanelKurz.Height = h / 4 * 2.6
            End If
            PanelKurz.Top = h
            PanelKurz.Visible = True

            ListKurz.FullRowSelect = True

            If SearchString = "*" Then
                ' DataIndex 0 or past the end falls back to the first row; otherwise row
                ' DataIndex-1 is the current record because the full list mirrors DATA's order.
                If DataIndex = 0 Or DataIndex > DataSumme Then
                    ListKurz.Items(0).Selected = True
                    ListKurz.Items(0).Focused = True
                    ListKurz.EnsureVisible(0)
                Else
                    ListKurz.Items(DataIndex - 1).Selected = True
                    ListKurz.Items(DataIndex - 1).Focused = True
                    ListKurz.EnsureVisible(DataIndex - 1)
                End If
            Else
                ListKurz.Items(0).Selected = True
                ListKurz.Items(0).Focused = True
                ListKurz.EnsureVisible(0)
            End If

            If SearchString = "*" Then PanelTaste.Text = "Alle Datensätze (" & DataSumme & ") von A-Z" Else PanelTaste.Text = SearchString & " (" & ListKurz.Items.Count & ")"
            PanelTaste.Refresh()

            ' TreeView1 gets a dimmer background while the panel is open; TreeLnk_LostFocus
            ' restores (30,30,30) or White.
            If ASet.f1_DarkMode = True Then
                TreeView1.BackColor = Color.FromArgb(38, 38, 38)
            Else
                TreeView1.BackColor = Color.Silver
            End If

            Ani_Kurz()

        Else
            PanelKurz.Visible = False
        End If
        Me.Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Lists records whose Wohnort contains SearchString, using a case-sensitive String.Contains,
    ''' and preselects the record whose index equals KurzOrt.Tag.
    ''' </summary>
    Private Sub ListKurz_LoadOrt(SearchString As String)
        On Error Resume Next
        If DataSumme = 0 Then Exit Sub
        NoFastMouse = False
        Me.Cursor = Cursors.WaitCursor
        ListKurz.Visible = True
        ListKurz.BeginUpdate()
        ListKurz.Items.Clear()

        Dim kk, mX As Int32
        Dim i As Integer
        For i = 1 To DataSumme
            If DATA(i).Wohnort.Contains(SearchString) Then
                ' kk counts hits, so mX ends as the 1-based list position of the KurzOrt.Tag
                ' record, or 0 when that record is not among the hits.
                kk += 1
                If i = KurzOrt.Tag Then mX = kk
                Dim li As New ListViewItem(New String() {DATA(i).BEZ, ""}, DATA(i).ART) With {.Tag = i}
                Dim litem As ListViewItem() = {li}
                ListKurz.Items.AddRange(litem)
            End If
        Next

        ListKurz.EndUpdate()

        If ListKurz.Items.Count > 0 Then
            ListKurz.Columns(0).Width = -1
            ListKurz.Columns(1).Width = -2
        End If

        ' The panel appears only if that record was found; otherwise it is hidden even when other
        ' records matched.
        If ListKurz.Items.Count > 0 And mX > 0 Then
            PanelTaste.Text = SearchString & " (" & ListKurz.Items.Count & ")"
            PanelKurz.Left = 0
            PanelKurz.Width = Split1.Panel1.Width
            Dim h As Int32
            ' Both branches put the panel's bottom edge at Split1.Panel1.Height, and only the
            ' height cap changes. Example: Panel1 600 px and Symbol 40 px give h = 560, a cap of
            ' 280 and Top = 560 - 280 + 40 = 320, so the bottom is at 600.
            If ASet.f7_chkSymbol = True Then
                h = Split1.Panel1.Height - Symbol.Height
            Else
                h = Split1.Panel1.Height
            End If
            If ListKurz.Items(0).Bounds.Height * (ListKurz.Items.Count + 1) + ListKurz.Top < h / 2 Then
                PanelKurz.Height = ListKurz.Items(0).Bounds.Height * (ListKurz.Items.Count + 1) + ListKurz.Top
            Else
                PanelKurz.Height = h / 2
            End If
            If ASet.f7_chkSymbol = True Then
                PanelKurz.Top = h - PanelKurz.Height + Symbol.Height
            Else
                PanelKurz.Top = h - PanelKurz.Height
            End If
            PanelKurz.Visible = True

            ListKurz.FullRowSelect = True

            ListKurz.Items(mX - 1).Selected = True
            ListKurz.Items(mX - 1).Focused = True
            ListKurz.EnsureVisible(mX - 1)

            ListKurz.Select()

            If ASet.f1_DarkMode = True Then
                TreeView1.BackColor = Color.FromArgb(38, 38, 38)
            Else
                TreeView1.BackColor = Color.Silver
            End If

            Ani_Kurz()

        Else
            PanelKurz.Visible = False
        End If

        Me.Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Shows up to ten records, newest change first. It copies every record into DTE with its
    ''' original index in nIND, sorts by the nDAT string and reverses the order.
    ''' </summary>
    Private Sub ListKurz_LoadNew()
        On Error Resume Next
        If DataSumme = 0 Then Exit Sub
        NoFastMouse = False
        Me.Cursor = Cursors.WaitCursor
        dteAnz = 0
        ' Slot 0 of DTE stays unused so records occupy 1..dteAnz, matching DATA's numbering.
        ReDim DTE(dteAnz)
        Dim i As Integer
        For i = 1 To DataSumme
            dteAnz += 1
            ReDim Preserve DTE(dteAnz)
            DTE(dteAnz).nBEZ = DATA(i).BEZ
            DTE(dteAnz).nDAT = DATA(i).DAT
            DTE(dteAnz).nART = DATA(i).ART
            DTE(dteAnz).nIND = i
        Next

        Dim akey(dteAnz) As String
        For i = 1 To dteAnz
            akey(i) = DTE(i).nDAT
        Next
        ' Array.Sort reorders DTE alongside its keys. akey(0) is Nothing, and a null key sorts
        ' before any non-null string, so the empty slot 0 stays in front as long as no record's
        ' nDAT is null.
        Array.Sort(akey, DTE)
        ' Reversing only positions 1..dteAnz turns the ascending sort into newest first while
        ' leaving slot 0 in place. This relies on nDAT strings sorting in time order.
        Array.Reverse(DTE, 1, dteAnz)
        akey = Nothing

        ListKurz.Visible = True
        ListKurz.BeginUpdate()
        ListKurz.Items.Clear()

        Dim z As String
        For i = 1 To dteAnz
            If i <= 10 Then
                z = DTE(i).nDAT
                ' nDAT characters 1-4, 5-6, 7-8, 9-10 and 11-12 are rearranged into day.month.year
                ' - hour:minute for the second column.
                z = Mid(z, 7, 2) & "." & Mid(z, 5, 2) & "." & Mid(z, 1, 4) & " - " & Mid(z, 9, 2) & ":" & Mid(z, 11, 2)
                Dim li As New ListViewItem(New String() {DTE(i).nBEZ, z}, DTE(i).nART) With {.Tag = DTE(i).nIND}
                Dim litem As ListViewItem() = {li}
                ListKurz.Items.AddRange(litem)
            End If
        Next

        ListKurz.EndUpdate()

        If ListKurz.Items.Count > 0 Then
            ListKurz.Columns(0).Width = -1
            ListKurz.Columns(1).Width = -2
        End If

        If ListKurz.Items.Count > 0 Then
            PanelTaste.Text = "Zuletzt geändert (max. 10)"
            PanelKurz.Left = 0
            PanelKurz.Width = Split1.Panel1.Width
            Dim h As Int32 = Split1.Panel1.Height - PanelA.Height
            If ListKurz.Items(0).Bounds.Height * (ListKurz.Items.Count + 1) + ListKurz.Top < h / 2 Then
                PanelKurz.Height = ListKurz.Items(0).Bounds.Height * (ListKurz.Items.Count + 1) + ListKurz.Top
            Else
                PanelKurz.Height = h / 2
            End If
            ' h already excludes PanelA; adding Symbol.Height back when the symbol bar is on
            ' shifts the panel down by that bar's height.
            If ASet.f7_chkSymbol = True Then
                PanelKurz.Top = h - PanelKurz.Height + Symbol.Height
            Else
                PanelKurz.Top = h - PanelKurz.Height
            End If
            PanelKurz.Visible = True

            ListKurz.FullRowSelect = True

            ListKurz.Items(0).Selected = True
            ListKurz.Items(0).Focused = True
            ListKurz.EnsureVisible(0)

            ListKurz.Select()
            ListKurz.BringToFront()
            ListKurz.Focus()

            If ASet.f1_DarkMode = True Then
                TreeView1.BackColor = Color.FromArgb(38, 38, 38)
            Else
                TreeView1.BackColor = Color.Silver
            End If

            Ani_Kurz()
        Else
            PanelKurz.Visible = False
        End If
        Me.Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Shows the link tree instead of a list. TreeLnk_Load rebuilds it, then the panel takes the
    ''' lower half of Panel1 at a fixed size.
    ''' </summary>
    Private Sub ListKurz_LoadLnk()
        Me.Cursor = Cursors.WaitCursor
        NoFastMouse = False
        TreeLnk_Load()

        PanelTaste.Text = TreeLinks & " verlinkte Datensätze"
        PanelKurz.Left = 0
        PanelKurz.Width = Split1.Panel1.Width
        Dim h As Int32 = Split1.Panel1.Height / 2
        PanelKurz.Height = Split1.Panel1.Height / 2
        PanelKurz.Top = Split1.Panel1.Height / 2
        PanelKurz.Visible = True

        If ASet.f1_DarkMode = True Then
            TreeView1.BackColor = Color.FromArgb(38, 38, 38)
        Else
            TreeView1.BackColor = Color.Silver
        End If

        Ani_Kurz()
        Me.Cursor = Cursors.Default
    End Sub
#End Region

#Region "ListKurz Fenster im Foto"


#End Region

#Region "TreeLnk"
    ''' <summary>
    ''' Rebuilds TreeLnk from the records that have links (iLNK &gt; 0). They are copied into BETA
    ''' with their DATA index in lID and sorted by BEZ.
    ''' </summary>
    Private Sub TreeLnk_Load()
        On Error Resume Next
        BTanz = 0
        ReDim BETA(BTanz)

        Dim i, aa, k, f As Int32
        For i = 1 To DataSumme
            If DATA(i).iLNK > 0 Then
                BTanz += 1
                ReDim Preserve BETA(BTanz)
                BETA(BTanz) = DATA(i)
                BETA(BTanz).lID = i
            End If
        Next

        Dim akey(BTanz) As String
        For i = 1 To BTanz
            akey(i) = BETA(i).BEZ
        Next
        ' Sorting by BEZ orders the record nodes alphabetically; slot 0 with its null key stays
        ' first.
        Array.Sort(akey, BETA)

        ' With no linked records the tree is not rebuilt and keeps whatever nodes it held.
        If BTanz > 0 Then
            TreeLnk.ImageList = DataImages
            TreeLnk.ShowLines = ASet.f7_chkLines
            TreeLnk.ShowPlusMinus = ASet.f7_ChkPlusMinus

            TreeLnk.BeginUpdate()
            TreeLnk.Nodes.Clear()
            TreekeysLnk.Clear()

            Dim nNodes As TreeNodeCollection
            nNodes = TreeLnk.Nodes
            ' The root is registered under key "" with tag 20000 and image 9, so GetNodeLnk("")
            ' returns it.
            AddNodeLnk(ROOTDB, "", 20000, 9, "Datenbank", nNodes)

            For i = 1 To BTanz
                nNodes = GetNodeLnk("").Nodes
                ' Each record node's key is AddBackS(BEZ), and its link children are keyed by
                ' parent key plus target key.
                AddNodeLnk(BETA(i).BEZ, AddBackS(BETA(i).BEZ), BETA(i).lID, BETA(i).ART, "", nNodes)
                For aa = 1 To BETA(i).iLNK
                    k = 0
                    ' A link's target is found by matching ILINK(aa).Name against BETA(f).BEZ, so
                    ' only records that themselves carry links can appear as targets; the first
                    ' name match wins and unmatched names are skipped.
                    For f = 1 To DataSumme
                        If BETA(i).ILINK(aa).Name = BETA(f).BEZ Then
                            k = f
                            Exit For
                        End If
                    Next f
                    If k > 0 Then
                        nNodes = GetNodeLnk(AddBackS(BETA(i).BEZ)).Nodes
                        ' The negative tag lets AfterSelect tell a link entry from the record's own
                        ' node. The tooltip carries the link's Whois text.
                        AddNodeLnk(BETA(k).BEZ, AddBackS(BETA(i).BEZ) & AddBackS(BETA(k).BEZ), -BETA(k).lID, DataImages.Images.Count - 2, BETA(i).ILINK(aa).Whois, nNodes)
                    End If
                Next aa
            Next i

            TreeLnk.EndUpdate()
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Remembers the clicked node in lNode for the context menu, sets its highlight image, and for
    ''' record or link nodes makes the tagged record current.
    ''' </summary>
    Private Sub TreeLnk_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TreeLnk.AfterSelect

        On Error Resume Next
        ' Tag holds the record index; for link nodes the sign is flipped, and the root has 20000.
        Dim g As Int32 = e.Node.Tag
        lNode = e.Node
        Select Case g
            Case 20000
                e.Node.SelectedImageIndex = 9
            ' Negative tags mark link nodes whose record is the tag without its sign, and tag 20000
            ' is the root, above the largest record index.
            Case Is < 0
                e.Node.SelectedImageIndex = DataImages.Images.Count - 2
            Case Else
                e.Node.SelectedImageIndex = DATA(g).ART
        End Select
        Select Case g
            Case 20000
            Case Is < 0
                DataFeld = 0
                DataTag = "Anrede"
                ' A link node selects its target record, so clicking a link jumps TreeView1 to the
                ' linked record.
                DataIndex = -g
                ' The range check keeps a bad tag from indexing past DATA; the main-tree key is
                ' AddBackS(GRA & BEZ), which must match how TreeView1's nodes were registered.
                If DataIndex > 0 And DataIndex <= DataSumme Then
                    Dim aN As TreeNode
                    Dim g1 As String = AddBackS(DATA(DataIndex).GRA & DATA(DataIndex).BEZ)
                    aN = GetNode(g1)
                    TreeView1.SelectedNode = aN
                    TreeView1.SelectedNode.EnsureVisible()
                End If
            Case Else
                DataFeld = 0
                DataTag = "Anrede"
                DataIndex = g
                If DataIndex > 0 And DataIndex <= DataSumme Then
                    Dim aN As TreeNode
                    Dim g1 As String = AddBackS(DATA(DataIndex).GRA & DATA(DataIndex).BEZ)
                    aN = GetNode(g1)
                    TreeView1.SelectedNode = aN
                    TreeView1.SelectedNode.EnsureVisible()
                End If
        End Select
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Sets the selected-state image before selection takes effect, using the same tag rules as
    ''' AfterSelect, so the highlighted node keeps its icon. This handler has no error guard, so
    ''' DATA(g) needs a valid index.
    ''' </summary>
    Private Sub TreeLnk_BeforeSelect(sender As Object, e As TreeViewCancelEventArgs) Handles TreeLnk.BeforeSelect
        Dim g As Int32 = e.Node.Tag

        Select Case g
            Case 20000
                e.Node.SelectedImageIndex = 9
            Case Is < 0
                e.Node.SelectedImageIndex = DataImages.Images.Count - 2
            Case Else
                e.Node.SelectedImageIndex = DATA(g).ART
        End Select
    End Sub

    ''' <summary>
    ''' Selecting the node under the pointer on any button press makes a right click act on that
    ''' node before MouseUp opens the menu.
    ''' </summary>
    Private Sub TreeLnk_MouseDown(sender As Object, e As MouseEventArgs) Handles TreeLnk.MouseDown
        On Error Resume Next
        TreeDragNode = TreeLnk.GetNodeAt(e.X, e.Y)
        If Not (TreeDragNode Is Nothing) Then TreeLnk.SelectedNode = TreeDragNode
        On Error GoTo 0
    End Sub

    Private Sub TreeLnk_MouseUp(sender As Object, e As MouseEventArgs) Handles TreeLnk.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            TreeLnk.ContextMenuStrip = ContextLnk
            ContextLnk.Show(TreeLnk, e.X, e.Y)
        End If
    End Sub

    ''' <summary>
    ''' Leaving the link tree closes the panel, empties the tree and its key map, and restores
    ''' TreeView1's normal background. Without a valid current record, the record view is cleared
    ''' through Zero_ListFile.
    ''' </summary>
    Private Sub TreeLnk_LostFocus(sender As Object, e As EventArgs) Handles TreeLnk.LostFocus
        PanelKurz.Visible = False
        TreeLnk.Nodes.Clear()
        TreekeysLnk.Clear()

        If ASet.f1_DarkMode = True Then
            TreeView1.BackColor = Color.FromArgb(30, 30, 30)
        Else
            TreeView1.BackColor = Color.White
        End If
        NoFastMouse = False
        If DataIndex > 0 And DataIndex <= DataSumme Then
            TreeView1.Focus()
        Else
            DataIndex = 0
            Zero_ListFile()
        End If
    End Sub

    ''' <summary>
    ''' Adds a node and registers it in TreekeysLnk under ROOTKEY &amp; xKey; GetNodeLnk must use
    ''' the same prefix to find it.
    ''' </summary>
    Private Function AddNodeLnk(ByVal xTitle As String, ByVal xKey As String, ByVal xIndex As Int32, ByVal ImageIndex As Integer, ByVal ToolTIPx As String, ByVal nodes As TreeNodeCollection) As TreeNode
        On Error Resume Next
        Dim n As TreeNode = nodes.Add(xTitle)
        n.Tag = xIndex
        n.Text = xTitle
        n.ImageIndex = ImageIndex
        n.ToolTipText = ToolTIPx
        TreekeysLnk.Add(ROOTKEY & xKey, n)
        Return n
        On Error GoTo 0
    End Function

    Private Function GetNodeLnk(ByVal ckey As String) As TreeNode
        Return TreekeysLnk(ROOTKEY & ckey)
    End Function

    ''' <summary>
    ''' Collapses everything but the root's first level, then reselects the last node picked (lNode)
    ''' or the root.
    ''' </summary>
    Private Sub ContextLnk_Close_Click(sender As Object, e As EventArgs) Handles ContextLnk_Close.Click
        TreeLnk.CollapseAll()
        TreeLnk.Nodes(0).Expand()
        If lNode IsNot Nothing Then
            TreeLnk.SelectedNode = lNode
        Else
            TreeLnk.SelectedNode = TreeLnk.Nodes(0)
        End If
    End Sub

    ''' <summary>
    ''' Expands the whole tree and keeps the last picked node selected.
    ''' </summary>
    Private Sub ContextLnk_Open_Click(sender As Object, e As EventArgs) Handles ContextLnk_Open.Click
        TreeLnk.ExpandAll()
        If lNode IsNot Nothing Then TreeLnk.SelectedNode = lNode
    End Sub

#End Region

#Region "PanelKurz"
    ''' <summary>
    ''' Shared close action for the panel: also hides FotoBig and hands focus back to TreeView1.
    ''' </summary>
    Private Sub KurzClose()
        PanelKurz.Visible = False
        FotoBig.Visible = False
        TreeView1.Focus()
    End Sub

    ''' <summary>
    ''' Clicks on the panel, its caption, the menus, the symbol bars and the status bar all close
    ''' the panel through KurzClose.
    ''' </summary>
    Private Sub PanelKurz_Click(sender As Object, e As EventArgs) Handles PanelKurz.Click
        KurzClose()
    End Sub

    Private Sub PanelTaste_Click(sender As Object, e As EventArgs) Handles PanelTaste.Click
        KurzClose()
    End Sub

    Private Sub DMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles DMenu.ItemClicked
        KurzClose()
    End Sub

    Private Sub DMenu_Click(sender As Object, e As EventArgs) Handles DMenu.Click
        KurzClose()
    End Sub

    Private Sub RMenu_Click(sender As Object, e As EventArgs) Handles SymbolBlatt.Click
        KurzClose()
    End Sub

    Private Sub RMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles SymbolBlatt.ItemClicked
        KurzClose()
    End Sub

    Private Sub Symbol_Click(sender As Object, e As EventArgs) Handles Symbol.Click
        KurzClose()
    End Sub

    Private Sub Symbol_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles Symbol.ItemClicked
        KurzClose()
    End Sub

    Private Sub Status1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles Status1.ItemClicked
        KurzClose()
    End Sub
#End Region

End Class
