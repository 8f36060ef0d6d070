' Keeps ten favorite slots, ASet.f1_fav1 through f1_fav9 plus f1_fav0, each holding a record's BEZ
' text or an empty string, and mirrors them into paired Menu_Fav and Contx_Fav items. Menu and
' context handlers lead into Fav_AddByDataID or Fav_EditByDataID. These change the slots through
' Fav_AddDataFile or the Form24 dialog, then redraw with Fav_Set, Menu_Set and Fav_SetBlatt. Slots
' match records only by exact BEZ text against DATA(1..DataSumme), so Fav_Rename, Fav_Trash and
' Fav_Check bring slots back in line when records change. Most slot changes set DataSave, and five
' color items pass fixed codes to ContextG_SET.
Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Each color item passes a fixed code to ContextG_SET, 4 through 8 in the order of the
    ''' handlers here; changing a number changes what that item applies.
    ''' </summary>
    Private Sub ContextG_STA_Orange_Click(sender As System.Object, e As System.EventArgs) Handles ContextG_STA_Orange.Click
        ContextG_SET(4)
    End Sub

    Private Sub ContextG_STA_Violett_Click(sender As System.Object, e As System.EventArgs) Handles ContextG_STA_Violett.Click
        ContextG_SET(5)
    End Sub

    Private Sub ContextG_STA_Blau_Click(sender As System.Object, e As System.EventArgs) Handles ContextG_STA_Blau.Click
        ContextG_SET(6)
    End Sub

    Private Sub ContextG_STA_Eisblau_Click(sender As System.Object, e As System.EventArgs) Handles ContextG_STA_Eisblau.Click
        ContextG_SET(7)
    End Sub

    Private Sub ContextG_STA_Beige_Click(sender As System.Object, e As System.EventArgs) Handles ContextG_STA_Beige.Click
        ContextG_SET(8)
    End Sub

    ''' <summary>
    ''' Opens the Form24 dialog for the selected tree node and, if ANT24 comes back True, refreshes
    ''' the list and the favorite display; ID is used only for the Fav_SetBlatt marker check. Under
    ''' On Error Resume Next a failing step, such as CInt on a non-numeric node Tag, is passed over
    ''' and the remaining refresh steps still run.
    ''' </summary>
    Private Sub Fav_EditByDataID(ID As Integer)
        '//editiert den Favoriten
        On Error Resume Next
        ' Without a selected node there is no Tag for the branch below to read.
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim tNode As TreeNode = TreeView1.SelectedNode

        Form24.ShowDialog()
        ' Form24 is cleared once the modal dialog has closed, so the next use starts from a new
        ' form.
        Form24 = Nothing

        ' ANT24 and ANT24B are read only after the dialog returns; ANT24 False leaves this form
        ' untouched.
        If ANT24 = False Then Exit Sub
        ' When ANT24B is True, the remembered list index is reset and the node captured before the
        ' dialog is selected again and scrolled into view, so the Tag read below comes from that
        ' same node.
        If ANT24B = True Then
            ListFileLoad_MerkIndex = 0
            TreeView1.SelectedNode = tNode
            TreeView1.SelectedNode.EnsureVisible()
        End If

        ' Tags up to 9999 only refresh the favorite marker for ID, while larger tags reload the
        ' whole ListGrpAll list from its own Tag. Example: Tag 42 takes the first branch and Tag
        ' 10000 the second.
        Select Case CInt(TreeView1.SelectedNode.Tag)
            Case Is <= 9999
                Fav_SetBlatt(ID)

            Case Is > 9999
                ListGrpAll_Load(ListGrpAll.Tag)
        End Select

        ListGrpAll_RefreshImage()

        ' Fav_SetBlatt runs again after the menus are rebuilt, so the marker matches the slots as
        ' they stand after the dialog.
        Fav_Set()
        Menu_Set()
        Fav_SetBlatt(ID)

        DataSave = True

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Both edit commands, here and in Contx_FavEdit_Click, act on the current DataIndex record.
    ''' </summary>
    Private Sub Menu_FavEdit_Click(sender As System.Object, e As System.EventArgs) Handles Menu_FavEdit.Click
        Fav_EditByDataID(DataIndex)
    End Sub

    Private Sub Contx_FavEdit_Click(sender As System.Object, e As System.EventArgs) Handles Contx_FavEdit.Click
        Fav_EditByDataID(DataIndex)
    End Sub

    ''' <summary>
    ''' Adds record ID to the favorites by pushing its BEZ into slot 1 through Fav_AddDataFile. IDs
    ''' outside 1..DataSumme are ignored; for example, ID 0 with DataSumme 5 returns at once.
    ''' </summary>
    Private Sub Fav_AddByDataID(ID As Integer)
        If ID <= 0 Or ID > DataSumme Then Exit Sub
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        ' For tags up to 9999, the file list is reloaded for ID and the marker is updated for
        ' DataIndex. For larger tags, only the slots change.
        Select Case CInt(TreeView1.SelectedNode.Tag)
            Case Is <= 9999
                Fav_AddDataFile(DATA(ID).BEZ, ID)
                ListFile_Load(ID, True)
                Fav_SetBlatt(DataIndex)

            Case Is > 9999
                Fav_AddDataFile(DATA(ID).BEZ, ID)
        End Select

        ' List icons and both favorite menus are redrawn even when Fav_AddDataFile turned the name
        ' away as a duplicate.
        ListGrpAll_RefreshImage()

        Fav_Set()
        Menu_Set()

    End Sub

    ''' <summary>
    ''' This handler and the BMenu_Fav, XMenu_Fav and Contx_FavAdd handlers below all add the
    ''' current DataIndex record.
    ''' </summary>
    Private Sub Menu_FavAddFile_Click(sender As System.Object, e As System.EventArgs) Handles Menu_FavAddFile.Click
        Fav_AddByDataID(DataIndex)
    End Sub

    Private Sub BMenu_Fav_Click(sender As System.Object, e As System.EventArgs) Handles BMenu_Fav.Click
        Fav_AddByDataID(DataIndex)
    End Sub

    Private Sub XMenu_Fav_Click(sender As System.Object, e As System.EventArgs) Handles XMenu_Fav.Click
        Fav_AddByDataID(DataIndex)
    End Sub

    Private Sub Contx_FavAdd_Click(sender As System.Object, e As System.EventArgs) Handles Contx_FavAdd.Click
        Fav_AddByDataID(DataIndex)
    End Sub

    ''' <summary>
    ''' Clicking the favorite marker opens Form24 with the selected node's text preset in
    ''' Form24_Edit. Unlike Fav_EditByDataID, it checks that DataIndex is in range first and never
    ''' reloads the file list.
    ''' </summary>
    Private Sub Symbol_isFav_Click(sender As System.Object, e As System.EventArgs) Handles SymbolBlatt_IsFav.Click
        If DataIndex <= 0 Or DataIndex > DataSumme Then Exit Sub
        If TreeView1.SelectedNode Is Nothing Then Exit Sub

        Dim t As TreeNode = TreeView1.SelectedNode

        Form24_Edit = t.Text
        Form24.ShowDialog()
        Form24 = Nothing

        ' Result handling matches Fav_EditByDataID: False ends here, and ANT24B reselects the
        ' original node.
        If ANT24 = False Then Exit Sub
        If ANT24B = True Then
            ListFileLoad_MerkIndex = 0
            TreeView1.SelectedNode = t
            TreeView1.SelectedNode.EnsureVisible()
        End If

        Fav_Set()
        Menu_Set()
        Fav_SetBlatt(DataIndex)
        DataSave = True

    End Sub

    ''' <summary>
    ''' Rebuilds both favorite menus from the ten slots. A filled slot shows its text and the image
    ''' at the index Fav_Picture returns, and an empty slot hides its menu pair and clears the
    ''' image. cCount1 counts filled slots for the separator step at the end.
    ''' </summary>
    Private Sub Fav_Set()
        Dim cIcon As Integer
        Dim cCount1 As Integer

        If ASet.f1_fav1 <> "" Then
            Menu_Fav1.Text = ASet.f1_fav1
            Menu_Fav1.Visible = True
            Contx_Fav1.Text = ASet.f1_fav1
            Contx_Fav1.Visible = True

            ' The image index is the matching record's ART, or 15 when no record has this BEZ, so
            ' DataImages needs an image at each index that can come back.
            cIcon = Fav_Picture(ASet.f1_fav1)
            Menu_Fav1.Image = DataImages.Images(cIcon)
            Contx_Fav1.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav1.Text = ""
            Menu_Fav1.Visible = False
            Contx_Fav1.Text = ""
            Contx_Fav1.Visible = False
            Menu_Fav1.Image = Nothing
            Contx_Fav1.Image = Nothing
        End If

        If ASet.f1_fav2 <> "" Then
            Menu_Fav2.Text = ASet.f1_fav2
            Menu_Fav2.Visible = True
            Contx_Fav2.Text = ASet.f1_fav2
            Contx_Fav2.Visible = True

            cIcon = Fav_Picture(ASet.f1_fav2)
            Menu_Fav2.Image = DataImages.Images(cIcon)
            Contx_Fav2.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav2.Text = ""
            Menu_Fav2.Visible = False
            Contx_Fav2.Text = ""
            Contx_Fav2.Visible = False
            Menu_Fav2.Image = Nothing
            Contx_Fav2.Image = Nothing
        End If

        If ASet.f1_fav3 <> "" Then
            Menu_Fav3.Text = ASet.f1_fav3
            Menu_Fav3.Visible = True
            Contx_Fav3.Text = ASet.f1_fav3
            Contx_Fav3.Visible = True

            cIcon = Fav_Picture(ASet.f1_fav3)
            Menu_Fav3.Image = DataImages.Images(cIcon)
            Contx_Fav3.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav3.Text = ""
            Menu_Fav3.Visible = False
            Contx_Fav3.Text = ""
            Contx_Fav3.Visible = False
            Menu_Fav3.Image = Nothing
            Contx_Fav3.Image = Nothing
        End If

        If ASet.f1_fav4 <> "" Then
            Menu_Fav4.Text = ASet.f1_fav4
            Menu_Fav4.Visible = True
            Contx_Fav4.Text = ASet.f1_fav4
            Contx_Fav4.Visible = True

            cIcon = Fav_Picture(ASet.f1_fav4)
            Menu_Fav4.Image = DataImages.Images(cIcon)
            Contx_Fav4.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav4.Text = ""
            Menu_Fav4.Visible = False
            Contx_Fav4.Text = ""
            Contx_Fav4.Visible = False
            Menu_Fav4.Image = Nothing
            Contx_Fav4.Image = Nothing
        End If

        If ASet.f1_fav5 <> "" Then
            Menu_Fav5.Text = ASet.f1_fav5
            Menu_Fav5.Visible = True
            Contx_Fav5.Text = ASet.f1_fav5
            Contx_Fav5.Visible = True

            cIcon = Fav_Picture(ASet.f1_fav5)
            Menu_Fav5.Image = DataImages.Images(cIcon)
            Contx_Fav5.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav5.Text = ""
            Menu_Fav5.Visible = False
            Contx_Fav5.Text = ""
            Contx_Fav5.Visible = False
            Menu_Fav5.Image = Nothing
            Contx_Fav5.Image = Nothing
        End If

        If ASet.f1_fav6 <> "" Then
            Menu_Fav6.Text = ASet.f1_fav6
            Menu_Fav6.Visible = True
            Contx_Fav6.Text = ASet.f1_fav6
            Contx_Fav6.Visible = True

            cIcon = Fav_Picture(ASet.f1_fav6)
            Menu_Fav6.Image = DataImages.Images(cIcon)
            Contx_Fav6.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav6.Text = ""
            Menu_Fav6.Visible = False
            Contx_Fav6.Text = ""
            Contx_Fav6.Visible = False
            Menu_Fav6.Image = Nothing
            Contx_Fav6.Image = Nothing
        End If

        If ASet.f1_fav7 <> "" Then
            Menu_Fav7.Text = ASet.f1_fav7
            Menu_Fav7.Visible = True
            Contx_Fav7.Text = ASet.f1_fav7
            Contx_Fav7.Visible = True

            cIcon = Fav_Picture(ASet.f1_fav7)
            Menu_Fav7.Image = DataImages.Images(cIcon)
            Contx_Fav7.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav7.Text = ""
            Menu_Fav7.Visible = False
            Contx_Fav7.Text = ""
            Contx_Fav7.Visible = False
            Menu_Fav7.Image = Nothing
            Contx_Fav7.Image = Nothing
        End If

        If ASet.f1_fav8 <> "" Then
            Menu_Fav8.Text = ASet.f1_fav8
            Menu_Fav8.Visible = True
            Contx_Fav8.Text = ASet.f1_fav8
            Contx_Fav8.Visible = True

            cIcon = Fav_Picture(ASet.f1_fav8)
            Menu_Fav8.Image = DataImages.Images(cIcon)
            Contx_Fav8.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav8.Text = ""
            Menu_Fav8.Visible = False
            Contx_Fav8.Text = ""
            Contx_Fav8.Visible = False
            Menu_Fav8.Image = Nothing
            Contx_Fav8.Image = Nothing
        End If

        If ASet.f1_fav9 <> "" Then
            Menu_Fav9.Text = ASet.f1_fav9
            Menu_Fav9.Visible = True
            Contx_Fav9.Text = ASet.f1_fav9
            Contx_Fav9.Visible = True

            cIcon = Fav_Picture(ASet.f1_fav9)
            Menu_Fav9.Image = DataImages.Images(cIcon)
            Contx_Fav9.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav9.Text = ""
            Menu_Fav9.Visible = False
            Contx_Fav9.Text = ""
            Contx_Fav9.Visible = False
            Menu_Fav9.Image = Nothing
            Contx_Fav9.Image = Nothing
        End If

        ' f1_fav0 is the slot Fav_AddDataFile fills last when it shifts entries down.
        If ASet.f1_fav0 <> "" Then
            Menu_Fav0.Text = ASet.f1_fav0
            Menu_Fav0.Visible = True
            Contx_Fav0.Text = ASet.f1_fav0
            Contx_Fav0.Visible = True

            cIcon = Fav_Picture(ASet.f1_fav0)
            Menu_Fav0.Image = DataImages.Images(cIcon)
            Contx_Fav0.Image = DataImages.Images(cIcon)
            cCount1 += 1
        Else
            Menu_Fav0.Text = ""
            Menu_Fav0.Visible = False
            Contx_Fav0.Text = ""
            Contx_Fav0.Visible = False
            Menu_Fav0.Image = Nothing
            Contx_Fav0.Image = Nothing
        End If

        ' With no filled slot, both separators are hidden and Menu_FavEdit is disabled; a single
        ' filled slot is enough to show them.
        If cCount1 = 0 Then
            Menu_FavSep1.Visible = False
            SymbolBlatt_Fav.Enabled = True
            Menu_FavEdit.Enabled = False
            Contx_Sep1.Visible = False
        Else
            Menu_FavSep1.Visible = True
            SymbolBlatt_Fav.Enabled = True
            Menu_FavEdit.Enabled = True
            Contx_Sep1.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Counts the slots equal to DATA(ID).BEZ and sets the SymbolBlatt_IsFav marker from that
    ''' count. On Error Resume Next keeps an error, such as an ID outside DATA, from being raised to
    ''' the caller.
    ''' </summary>
    Private Sub Fav_SetBlatt(ID As Integer)
        On Error Resume Next

        Dim cFav As Integer

        If ASet.f1_fav1 = DATA(ID).BEZ Then cFav += 1
        If ASet.f1_fav2 = DATA(ID).BEZ Then cFav += 1
        If ASet.f1_fav3 = DATA(ID).BEZ Then cFav += 1
        If ASet.f1_fav4 = DATA(ID).BEZ Then cFav += 1
        If ASet.f1_fav5 = DATA(ID).BEZ Then cFav += 1
        If ASet.f1_fav6 = DATA(ID).BEZ Then cFav += 1
        If ASet.f1_fav7 = DATA(ID).BEZ Then cFav += 1
        If ASet.f1_fav8 = DATA(ID).BEZ Then cFav += 1
        If ASet.f1_fav9 = DATA(ID).BEZ Then cFav += 1
        If ASet.f1_fav0 = DATA(ID).BEZ Then cFav += 1

        ' No matching slot always hides the marker. A match shows it only when a node is selected
        ' and its Tag is below 1000; otherwise the marker keeps its previous visibility.
        If cFav = 0 Then
            SymbolBlatt_IsFav.Visible = False
        Else
            If TreeView1.SelectedNode IsNot Nothing Then
                If CInt(TreeView1.SelectedNode.Tag) < 1000 Then SymbolBlatt_IsFav.Visible = True
            End If
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Empties each slot whose text equals no BEZ in DATA(1..DataSumme), and a match at any index
    ''' keeps the slot. With DataSumme 0 the loops never run and all ten slots are emptied. Neither
    ''' DataSave nor the menus are touched here.
    ''' </summary>
    Private Sub Fav_Check()
        'prüft ob Favoriten existieren
        Dim i As Integer
        Dim c As Integer

        c = 0
        ' c stores the first matching index only as a found flag; the index itself is not used
        ' afterwards.
        For i = 1 To DataSumme
            If ASet.f1_fav1 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav1 = ""

        c = 0
        For i = 1 To DataSumme
            If ASet.f1_fav2 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav2 = ""

        c = 0
        For i = 1 To DataSumme
            If ASet.f1_fav3 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav3 = ""

        c = 0
        For i = 1 To DataSumme
            If ASet.f1_fav4 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav4 = ""

        c = 0
        For i = 1 To DataSumme
            If ASet.f1_fav5 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav5 = ""

        c = 0
        For i = 1 To DataSumme
            If ASet.f1_fav6 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav6 = ""

        c = 0
        For i = 1 To DataSumme
            If ASet.f1_fav7 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav7 = ""

        c = 0
        For i = 1 To DataSumme
            If ASet.f1_fav8 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav8 = ""

        c = 0
        For i = 1 To DataSumme
            If ASet.f1_fav9 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav9 = ""

        c = 0
        For i = 1 To DataSumme
            If ASet.f1_fav0 = DATA(i).BEZ Then
                c = i
                Exit For
            End If
        Next
        If c = 0 Then ASet.f1_fav0 = ""
    End Sub

    ''' <summary>
    ''' Replaces every slot equal to OLDBez with NEWBez, so if the same name sits in two slots, both
    ''' are renamed. Only when at least one slot changed does it set DataSave and rebuild the menus
    ''' with Fav_Set; Menu_Set and Fav_SetBlatt are not called.
    ''' </summary>
    Private Sub Fav_Rename(OLDBez As String, NEWBez As String)
        Dim Count As Integer = 0

        If ASet.f1_fav1 = OLDBez Then
            ASet.f1_fav1 = NEWBez
            Count += 1
        End If
        If ASet.f1_fav2 = OLDBez Then
            ASet.f1_fav2 = NEWBez
            Count += 1
        End If
        If ASet.f1_fav3 = OLDBez Then
            ASet.f1_fav3 = NEWBez
            Count += 1
        End If
        If ASet.f1_fav4 = OLDBez Then
            ASet.f1_fav4 = NEWBez
            Count += 1
        End If
        If ASet.f1_fav5 = OLDBez Then
            ASet.f1_fav5 = NEWBez
            Count += 1
        End If
        If ASet.f1_fav6 = OLDBez Then
            ASet.f1_fav6 = NEWBez
            Count += 1
        End If
        If ASet.f1_fav7 = OLDBez Then
            ASet.f1_fav7 = NEWBez
            Count += 1
        End If
        If ASet.f1_fav8 = OLDBez Then
            ASet.f1_fav8 = NEWBez
            Count += 1
        End If
        If ASet.f1_fav9 = OLDBez Then
            ASet.f1_fav9 = NEWBez
            Count += 1
        End If
        If ASet.f1_fav0 = OLDBez Then
            ASet.f1_fav0 = NEWBez
            Count += 1
        End If

        If Count > 0 Then
            DataSave = True
            Fav_Set()
        End If

    End Sub

    ''' <summary>
    ''' Empties every slot equal to tName and leaves a gap instead of moving later slots up.
    ''' DataSave and the menu rebuild happen only when something was removed.
    ''' </summary>
    Private Sub Fav_Trash(tName As String)
        '//gelöschte Datensätze auch aus den Favoriten entfernen//
        Dim Count As Integer = 0

        If ASet.f1_fav1 = tName Then
            ASet.f1_fav1 = ""
            Count += 1
        End If
        If ASet.f1_fav2 = tName Then
            ASet.f1_fav2 = ""
            Count += 1
        End If
        If ASet.f1_fav3 = tName Then
            ASet.f1_fav3 = ""
            Count += 1
        End If
        If ASet.f1_fav4 = tName Then
            ASet.f1_fav4 = ""
            Count += 1
        End If
        If ASet.f1_fav5 = tName Then
            ASet.f1_fav5 = ""
            Count += 1
        End If
        If ASet.f1_fav6 = tName Then
            ASet.f1_fav6 = ""
            Count += 1
        End If
        If ASet.f1_fav7 = tName Then
            ASet.f1_fav7 = ""
            Count += 1
        End If
        If ASet.f1_fav8 = tName Then
            ASet.f1_fav8 = ""
            Count += 1
        End If
        If ASet.f1_fav9 = tName Then
            ASet.f1_fav9 = ""
            Count += 1
        End If
        If ASet.f1_fav0 = tName Then
            ASet.f1_fav0 = ""
            Count += 1
        End If

        If Count > 0 Then
            DataSave = True
            Fav_Set()
        End If

    End Sub

    ''' <summary>
    ''' Returns the ART of the first DATA record whose BEZ equals pName, which Fav_Set uses as an
    ''' image index. 15 comes back for an empty name or when nothing matches. Example: a name
    ''' matching DATA(3) with ART 2 returns 2.
    ''' </summary>
    Private Function Fav_Picture(pName As String) As Integer
        Dim i As Integer

        Fav_Picture = 15
        If pName = "" Then Exit Function

        For i = 1 To DataSumme
            If DATA(i).BEZ = pName Then
                Fav_Picture = DATA(i).ART
                Exit Function
            End If
        Next

    End Function

    ''' <summary>
    ''' Finds the first record whose BEZ equals fName, makes it DataIndex and selects it through
    ''' Tree_Select. If nothing matches, a message appears unless f7_chkNoInfo is set. An empty name
    ''' or empty DATA returns without a message.
    ''' </summary>
    Private Sub Fav_Show(fName As String)
        'zeigt gewählten Favoriten im Panel ListFile an
        Dim tID As Integer

        If DataSumme = 0 Then Exit Sub
        If fName = "" Then Exit Sub

        Dim I As Integer

        ' The wait cursor covers the linear search and Tree_Select and is restored in both
        ' branches.
        Me.Cursor = Cursors.WaitCursor

        For I = 1 To DataSumme
            If DATA(I).BEZ = fName Then
                tID = I
                Exit For
            End If
        Next

        If tID > 0 Then
            DataIndex = tID
            Tree_Select()
            Me.Cursor = Cursors.Default
        Else
            Me.Cursor = Cursors.Default
            If ASet.f7_chkNoInfo = False Then MSG_SHOW(Me, 1, 1, 1, "Der Favorit " & ANF & fName & ANF & " existiert nicht mehr in der Datenbank.", "")
        End If

    End Sub

    ''' <summary>
    ''' Stores aName in the slot chosen by Index (1 to 9, or 0 for f1_fav0) and overwrites whatever
    ''' was there. When all ten slots are filled or aName is already present, nothing is stored and
    ''' the message in the Else branch is shown unless f7_chkNoInfo is set.
    ''' </summary>
    Private Sub Fav_Add(Index As Integer, aName As String)
        If Fav_ListFull() = False And Fav_Exists(aName) = False Then

            Select Case Index
                Case 1
                    ASet.f1_fav1 = aName

                Case 2
                    ASet.f1_fav2 = aName

                Case 3
                    ASet.f1_fav3 = aName

                Case 4
                    ASet.f1_fav4 = aName

                Case 5
                    ASet.f1_fav5 = aName

                Case 6
                    ASet.f1_fav6 = aName

                Case 7
                    ASet.f1_fav7 = aName

                Case 8
                    ASet.f1_fav8 = aName

                Case 9
                    ASet.f1_fav9 = aName

                Case 0
                    ASet.f1_fav0 = aName

            End Select

            DataSave = True

            Fav_Set()
            Menu_Set()

        Else
            If ASet.f7_chkNoInfo = False Then MSG_SHOW(Me, 1, 1, 1, "Der Datensatz " & ANF & aName & ANF & " existiert bereits in der Favoritenliste.", "")
        End If

    End Sub
    ''' <summary>
    ''' Unlike Fav_Add, this never checks for a full list. Slots shift down one place and the name
    ''' goes into f1_fav1, so the old f1_fav0 value is dropped. Example: with all ten slots filled,
    ''' adding X puts X in f1_fav1 and loses the previous f1_fav0.
    ''' </summary>
    Private Sub Fav_AddDataFile(aName As String, uIndex As Integer)
        'fügt Datensatz im Datensatz Editor hinzu
        If Fav_Exists(aName) = False Then
            Dim tIndex As Integer = uIndex

            ' The copies run from the bottom up so each slot is read before it is overwritten; in
            ' the reverse order, f1_fav1 would end up in every slot.
            ASet.f1_fav0 = ASet.f1_fav9
            ASet.f1_fav9 = ASet.f1_fav8
            ASet.f1_fav8 = ASet.f1_fav7
            ASet.f1_fav7 = ASet.f1_fav6
            ASet.f1_fav6 = ASet.f1_fav5
            ASet.f1_fav5 = ASet.f1_fav4
            ASet.f1_fav4 = ASet.f1_fav3
            ASet.f1_fav3 = ASet.f1_fav2
            ASet.f1_fav2 = ASet.f1_fav1

            ASet.f1_fav1 = aName

            ' List images are refreshed here only when f7_ChkMark is set, while Fav_AddByDataID
            ' refreshes them again afterwards anyway.
            If ASet.f7_ChkMark Then ListGrpAll_RefreshImage()

            Fav_Set()
            Menu_Set()
            Fav_SetBlatt(tIndex)
            DataSave = True

        Else
            If ASet.f7_chkNoInfo = False Then MSG_SHOW(Me, 1, 1, 1, "Der Datensatz " & ANF & aName & ANF & " existiert bereits in der Favoritenliste.", "")
        End If
    End Sub
    ''' <summary>
    ''' Returns True when any slot equals eName; once eCount reaches 1, the later tests are skipped,
    ''' so the result is a yes or no, not a count.
    ''' </summary>
    Private Function Fav_Exists(eName As String) As Boolean
        Fav_Exists = False

        Dim eCount As Integer

        If eCount = 0 Then
            If ASet.f1_fav1 = eName Then eCount += 1
        End If
        If eCount = 0 Then
            If ASet.f1_fav2 = eName Then eCount += 1
        End If
        If eCount = 0 Then
            If ASet.f1_fav3 = eName Then eCount += 1
        End If
        If eCount = 0 Then
            If ASet.f1_fav4 = eName Then eCount += 1
        End If
        If eCount = 0 Then
            If ASet.f1_fav5 = eName Then eCount += 1
        End If
        If eCount = 0 Then
            If ASet.f1_fav6 = eName Then eCount += 1
        End If
        If eCount = 0 Then
            If ASet.f1_fav7 = eName Then eCount += 1
        End If
        If eCount = 0 Then
            If ASet.f1_fav8 = eName Then eCount += 1
        End If
        If eCount = 0 Then
            If ASet.f1_fav9 = eName Then eCount += 1
        End If
        If eCount = 0 Then
            If ASet.f1_fav0 = eName Then eCount += 1
        End If

        If eCount > 0 Then Fav_Exists = True

    End Function
    ''' <summary>
    ''' True only when all ten slots hold text; Fav_Add consults it, while Fav_AddDataFile shifts
    ''' instead.
    ''' </summary>
    Private Function Fav_ListFull() As Boolean
        Dim Count As Integer = 0

        Fav_ListFull = False

        If ASet.f1_fav1 <> "" Then Count += 1
        If ASet.f1_fav2 <> "" Then Count += 1
        If ASet.f1_fav3 <> "" Then Count += 1
        If ASet.f1_fav4 <> "" Then Count += 1
        If ASet.f1_fav5 <> "" Then Count += 1
        If ASet.f1_fav6 <> "" Then Count += 1
        If ASet.f1_fav7 <> "" Then Count += 1
        If ASet.f1_fav8 <> "" Then Count += 1
        If ASet.f1_fav9 <> "" Then Count += 1
        If ASet.f1_fav0 <> "" Then Count += 1

        If Count = 10 Then Fav_ListFull = True

    End Function


    ''' <summary>
    ''' Each favorite item passes its displayed text, copied from the slot by Fav_Set, so the lookup
    ''' in Fav_Show goes by BEZ, not by slot number.
    ''' </summary>
    Private Sub Menu_Fav1_Click(sender As System.Object, e As System.EventArgs) Handles Menu_Fav1.Click
        Fav_Show(Menu_Fav1.Text)
    End Sub

    Private Sub Menu_Fav2_Click(sender As System.Object, e As System.EventArgs) Handles Menu_Fav2.Click
        Fav_Show(Menu_Fav2.Text)
    End Sub

    Private Sub Menu_Fav3_Click(sender As System.Object, e As System.EventArgs) Handles Menu_Fav3.Click
        Fav_Show(Menu_Fav3.Text)
    End Sub

    Private Sub Menu_Fav4_Click(sender As System.Object, e As System.EventArgs) Handles Menu_Fav4.Click
        Fav_Show(Menu_Fav4.Text)
    End Sub

End Class
