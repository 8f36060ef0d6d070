Imports NORMETO
Imports NORMETO.Grund

' Jobs on groups in the main window.
Public Class GroupTests
    ''' <summary>Anna in "Freunde\", Bernd in "#Neu\"; "Freunde\" selected.</summary>
    Private Shared Function TwoGroups() As Form1
        ' Bernd is created before Anna. The move dialog is answered before the click so that the
        ' move to "Freunde" can finish, leaving Anna there and Bernd in "#Neu\".
        Dim m = Start()
        NewRec(m, "Bernd")
        NewRec(m, "Anna")
        AnswerMoveTo("Freunde")
        UI(Sub() m.Menu_Move.PerformClick())
        PickGroup(m, "Freunde\")
        Return m
    End Function

    <Fact>
    Public Sub NewGroupIsCreatedUnderTheSelectedNode()
        Dim m = TwoGroups()
        ' The new group is named "Schule". It must appear as a child of the selected "Freunde"
        ' node and become the selection.
        Answer(Of Form22)(Sub(f)
                              f.TextGRP.Text = "Schule"
                              f.But_SET.PerformClick()
                          End Sub)
        UI(Sub() m.Menu_GRP_New.PerformClick())
        Assert.Equal("Freunde\Schule", UI(Function() m.TreeView1.SelectedNode.Parent.Text & "\" & m.TreeView1.SelectedNode.Text))
    End Sub

    <Fact>
    Public Sub RenamingAGroupRenamesItsRecordsGroup()
        Dim m = TwoGroups()
        Answer(Of Form22)(Sub(f)
                              f.TextGRP.Text = "Familie"
                              f.But_SET.PerformClick()
                          End Sub)
        ' Renaming must update both the record's full group path (GRA) and its last group name
        ' (GRP).
        UI(Sub() m.Menu_GRP_Rename.PerformClick())
        Assert.Equal("Familie\", DATA(Idx("Anna")).GRA)
        Assert.Equal("Familie", DATA(Idx("Anna")).GRP)
    End Sub

    <Fact>
    Public Sub MovingAGroupPutsItUnderTheTarget()
        Dim m = TwoGroups()
        Answer(Of Form19)(Sub(f)
                              ' Nodes(0) is the tree's first node, and "#Neu" is searched among
                              ' its children as the target, so "Freunde" ends up under it with
                              ' Anna's path following.
                              Dim n = f.TreeView1.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(x) x.Text = "#Neu")
                              f.TreeView1.SelectedNode = n
                              f.But_SET.PerformClick()
                          End Sub)
        UI(Sub() m.Menu_GRP_Move.PerformClick())
        Assert.Equal("#Neu\Freunde\", DATA(Idx("Anna")).GRA)
    End Sub

    <Fact>
    Public Sub DeletingAGroupMovesItIntoTheTrash()
        Dim m = TwoGroups()
        ' A plain delete needs no answer. It moves the group's records under "Papierkorb\" and
        ' leaves other groups alone.
        UI(Sub() m.Menu_GRP_Delete.PerformClick())
        Assert.StartsWith("Papierkorb\", DATA(Idx("Anna")).GRA)
        Assert.Equal("#Neu\", DATA(Idx("Bernd")).GRA)
    End Sub

    <Fact>
    Public Sub DeletingAGroupForGoodRemovesItsRecords()
        Dim m = TwoGroups()
        ' The JA answer confirms deleting for good. Afterwards only Bernd is left, as record 1 of
        ' a count of 1.
        AnswerMsg(JA)
        UI(Sub() m.ContextG_GRP_Delete.PerformClick())
        Assert.Equal(1, DataSumme)
        Assert.Equal("Bernd", DATA(1).BEZ)
    End Sub

    <Fact>
    Public Sub DeletingForGoodTheGroupOfEveryRecordKeepsTheRecordsAndTheirFavourite()
        Dim m = Start()
        NewRec(m, "Anna")
        ' Anna is the only record and she is set as a favourite. Her group is then deleted for
        ' good, yet she and her favourite must stay.
        ASet.f1_fav1 = "Anna"
        PickGroup(m, "#Neu\")
        AnswerMsg(JA)
        UI(Sub() m.ContextG_GRP_Delete.PerformClick())
        Assert.Equal("Anna", DATA(DataSumme).BEZ)
        Assert.Equal("Anna", ASet.f1_fav1)
    End Sub

    <Fact>
    Public Sub GroupColourIsStoredAndCleared()
        Dim m = TwoGroups()
        UI(Sub() m.ContextG_GRP_Red.PerformClick())
        ' Colouring adds one tColor entry keyed by the group path with image 23. Neutral removes
        ' it again, bringing the count back to 0.
        Assert.Equal(1, tCOL)
        Assert.Equal("Freunde\", tColor(1).iName)
        Assert.Equal(23, tColor(1).Image)
        UI(Sub() m.ContextG_GRP_Neutral.PerformClick())
        Assert.Equal(0, tCOL)
    End Sub

    <Fact>
    Public Sub StatusOfAllRecordsInTheGroupIsSet()
        Dim m = TwoGroups()
        AnswerMsg(JA)
        ' After confirmation, only records of the selected "Freunde" group become "Grün", so Bernd
        ' keeps his status.
        UI(Sub() m.ContextG_STA_Green.PerformClick())
        Assert.Equal("Grün", DATA(Idx("Anna")).STA)
        Assert.NotEqual("Grün", DATA(Idx("Bernd")).STA)
    End Sub

    <Fact>
    Public Sub ExpandAndCollapseTheSelectedGroup()
        Dim m = TwoGroups()
        UI(Sub() m.ContextG_TreeClose.PerformClick())
        ' GetNode is private. It is called by reflection with the group path to check that node's
        ' expanded state.
        Assert.False(UI(Function() CType(Invoke(m, "GetNode", "Freunde\"), TreeNode).IsExpanded))
        UI(Sub() m.ContextG_TreeOpen.PerformClick())
        Assert.True(UI(Function() CType(Invoke(m, "GetNode", "Freunde\"), TreeNode).IsExpanded))
    End Sub

    <Fact>
    Public Sub GroupListViewsPhotoSizesAndSortingReloadIt()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        PickGroup(m, "#Neu\")
        UI(Sub() m.ContextG_View_Details.PerformClick())
        Assert.Equal(View.Details, UI(Function() m.ListGrpAll.View))
        UI(Sub() m.ContextG_View_Icon.PerformClick())
        UI(Sub() m.ContextG_Foto_192.PerformClick())
        ' The 192 photo size is stored as size setting 3.
        Assert.Equal(3, ASet.f1_ListGrpIconSize)
        UI(Sub() m.ContextG_SortT2.PerformClick())
        ' Bernd was created last and must now come before Anna, so the sort choice reloads the
        ' list in an order other than by name.
        Assert.Equal({"Bernd", "Anna"}, UI(Function() m.ListGrpAll.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()))
    End Sub
End Class
