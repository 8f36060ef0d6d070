Imports NORMETO
Imports NORMETO.Grund

' Jobs on records in the main window and the record editor Form2, run through the program's own handlers.
Public Module Rec
    ''' <summary>Fresh data folder, first-start dialog closed, main window started.</summary>
    Public Function Start() As Form1
        ' Fresh runs first. Then the next Form11 is queued to be closed, so the first-start dialog
        ' does not hold up Main.
        Fresh()
        Answer(Of Form11)(Sub(f) f.Close())
        Return Main()
    End Function

    ''' <summary>Runs job on the main window; the next Form2 gets fill once it has started, then saves (or cancels).</summary>
    Public Sub Editor(job As Action, fill As Action(Of Form2), Optional save As Boolean = True)
        ' Posted, so that dialogs opened by fill are answered too; a failing fill cancels the editor.
        Dim err As Exception = Nothing
        ' The handler posts the work through BeginInvoke and pumps messages until the form's
        ' isStartFull field is true, so fill only ever sees a fully loaded editor.
        Answer(Of Form2)(Sub(f) f.BeginInvoke(Sub()
                                                  Do Until CBool(Field(f, "isStartFull"))
                                                      Application.DoEvents()
                                                  Loop
                                                  ' Any exception from fill is kept and turns save
                                                  ' off. The editor is then cancelled instead of left
                                                  ' open, and the error is thrown again once job
                                                  ' returns.
                                                  Try
                                                      fill(f)
                                                  Catch ex As Exception
                                                      err = ex
                                                      save = False
                                                  End Try
                                                  If save Then f.But_SET.PerformClick() Else f.But_ESC.PerformClick()
                                                  ' Closes the editor if neither button closed it, so
                                                  ' that job can return.
                                                  If f.Visible Then f.Close()
                                              End Sub))
        ' Answer is registered before job runs, because job is what opens Form2.
        UI(job)
        ' Wraps the fill error, so the failing test shows the original exception as its inner one.
        If err IsNot Nothing Then Throw New Exception("Form2 fill failed", err)
    End Sub

    ''' <summary>A new record through Intern_New; its last name (which a new record needs) and so its name are name.</summary>
    Public Sub NewRec(m As Form1, name As String, Optional fill As Action(Of Form2) = Nothing)
        ' Text02 gets name before fill runs, so fill can still overwrite it or set more fields.
        Editor(Sub() Invoke(m, "Intern_New"), Sub(f)
                                                  f.Text02.Text = name
                                                  fill?.Invoke(f)
                                              End Sub)
    End Sub

    ''' <summary>Index of the record named bez, 0 if none.</summary>
    Public Function Idx(bez As String) As Integer
        ' Records run from 1 to DataSumme, which leaves 0 free as the not-found value. If names
        ' repeat, the lowest index wins.
        For i = 1 To DataSumme
            If DATA(i).BEZ = bez Then Return i
        Next
        Return 0
    End Function

    ''' <summary>Selects the record named bez in the tree, as a click on it does.</summary>
    Public Sub Pick(m As Form1, bez As String)
        ' The tree key is the record's group path GRA, then its name, then a backslash. For Anna
        ' in #Neu that gives "#Neu\Anna\".
        UI(Sub() m.TreeView1.SelectedNode = Invoke(m, "GetNode", DATA(Idx(bez)).GRA & bez & "\"))
    End Sub
    ''' <summary>Selects the group with path gra (as "Freunde\") in the tree; its records fill the group list.</summary>
    Public Sub PickGroup(m As Form1, gra As String)
        UI(Sub() m.TreeView1.SelectedNode = Invoke(m, "GetNode", gra))
    End Sub

    ''' <summary>Pumps the UI thread for ms milliseconds (for the program's delayed jobs).</summary>
    Public Sub Pump(ms As Integer)
        ' The loop runs inside UI, so DoEvents pumps the window's message queue. Jobs the program
        ' queues with a delay get handled within ms milliseconds.
        UI(Sub()
               Dim t = Now.AddMilliseconds(ms)
               Do While Now < t
                   Application.DoEvents()
               Loop
           End Sub)
    End Sub

    ''' <summary>The next Form19 moves into a new group name under the root.</summary>
    Public Sub AnswerMoveTo(name As String)
        Answer(Of Form19)(Sub(f)
                              ' Picking the root node before typing name makes the target a new
                              ' group directly under the root.
                              f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
                              f.TextGRP.Text = name
                              f.But_SET.PerformClick()
                          End Sub)
    End Sub
End Module

Public Class RecordTests
    <Fact>
    Public Sub NewRecordIsSavedAndShownInTheTree()
        Dim m = Start()
        ' Fills the editor directly instead of going through Editor. It still waits for
        ' isStartFull, so the fields are loaded before any text is set.
        Answer(Of Form2)(Sub(f)
                             Do Until CBool(Field(f, "isStartFull")) : Application.DoEvents() : Loop
                             f.Text01.Text = "Anna"
                             f.Text02.Text = "Muster"
                             f.Text07.Text = "Bonn"
                             f.But_SET.PerformClick()
                         End Sub)
        UI(Sub() m.Menu_New.PerformClick())
        ' BEZ is built as last name, a dash and first name. The new record becomes the selected
        ' tree node.
        Assert.Equal(1, DataSumme)
        Assert.Equal("Muster - Anna", DATA(1).BEZ)
        Assert.Equal("Bonn", DATA(1).Wohnort)
        Assert.Equal("Muster - Anna", UI(Function() m.TreeView1.SelectedNode.Text))
    End Sub

    <Fact>
    Public Sub CancelledNewRecordLeavesNoRecord()
        Dim m = Start()
        NewRec(m, "Anna")
        ' f7_chkNoInfo is set before the second editor opens. Cancelling that editor must leave
        ' only Anna, so DataSumme stays 1.
        ASet.f7_chkNoInfo = True
        Editor(Sub() m.XMenu_New.PerformClick(), Sub(f) f.Text02.Text = "Bernd", save:=False)
        Assert.Equal(1, DataSumme)
    End Sub

    <Fact>
    Public Sub DoubleClickOnTheSheetOpensTheEditorAtThatField()
        Dim m = Start()
        NewRec(m, "Anna", Sub(f) f.Text70.Text = "Sparkasse")
        ' Selects the sheet row whose third column shows Sparkasse, the value set in Text70.
        UI(Sub() m.ListFile.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems(2).Text = "Sparkasse").Selected = True)
        Dim at As String = Nothing
        ' The double-click handler is called directly. fill only records the selected tab and the
        ' focused control, and the editor is cancelled.
        Editor(Sub() Invoke(m, "ListFile_DoubleClick", m.ListFile, EventArgs.Empty),
               Sub(f) at = f.TabControl1.SelectedTab.Name & " " & f.ActiveControl.Name, save:=False)
        Assert.Equal("TabBank Text70", at)
    End Sub

    <Fact>
    Public Sub CopyMakesAKopieOnceAndOpensItForEditing()
        Dim m = Start()
        NewRec(m, "Anna")
        ' Copy creates "Anna (Kopie)" and opens it in the editor. The city typed there lands on
        ' the copy, not on Anna.
        Editor(Sub() m.Menu_Copy.PerformClick(), Sub(f) f.Text07.Text = "Köln")
        Assert.Equal("Köln", DATA(Idx("Anna (Kopie)")).Wohnort)
        Pick(m, "Anna")
        ' Copying Anna a second time raises a message, answered OK, and no further copy is made,
        ' so the count stays at two.
        AnswerMsg(OK)
        UI(Sub() m.Menu_Copy.PerformClick())
        Assert.Equal(2, DataSumme)
    End Sub

    <Fact>
    Public Sub EditSavesTheChangedField()
        Dim m = Start()
        NewRec(m, "Anna")
        Editor(Sub() m.XMenu_Edit.PerformClick(), Sub(f) f.Text07.Text = "Bonn")
        Assert.Equal("Bonn", DATA(1).Wohnort)
    End Sub

    <Fact>
    Public Sub LinkTreeSelectsARecordPastTheThousandth()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        ' 999 other records stand before them, so Anna is record 1000 and Bernd 1001.
        Dim a = DATA(Idx("Anna")), b = DATA(Idx("Bernd"))
        DataSumme = 1001
        ' ReDim without Preserve clears DATA, which is why a and b were read out beforehand.
        ReDim DATA(DataSumme)
        For i = 1 To 999
            DATA(i) = a
            DATA(i).BEZ = "A" & i.ToString("000")
        Next
        DATA(1000) = a : DATA(1001) = b
        ' Each of the last two records gets one link naming the other. The link tree then shows
        ' Bernd, with Anna as his child node.
        DATA(1000).iLNK = 1 : ReDim DATA(1000).ILINK(1) : DATA(1000).ILINK(1).Name = "Bernd"
        DATA(1001).iLNK = 1 : ReDim DATA(1001).ILINK(1) : DATA(1001).ILINK(1).Name = "Anna"
        UI(Sub()
               ' Tree_Load rebuilds the main tree from the changed DATA, and KurzLnk_Click fills
               ' the link tree.
               Invoke(m, "Tree_Load")
               Invoke(m, "KurzLnk_Click", Nothing, EventArgs.Empty)
               ' Choosing Bernd in the link tree must select record 1001 in the main tree.
               ' Choosing his child node must then select Anna at 1000.
               m.TreeLnk.SelectedNode = m.TreeLnk.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Bernd")
           End Sub)
        Assert.Equal("Bernd", UI(Function() m.TreeView1.SelectedNode.Text))
        UI(Sub() m.TreeLnk.SelectedNode = m.TreeLnk.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Bernd").Nodes(0))
        Assert.Equal("Anna", UI(Function() m.TreeView1.SelectedNode.Text))
    End Sub

    <Fact>
    Public Sub RenameCarriesTheNewNameIntoLinksOfOtherRecords()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        ' Bernd gets a link to Anna by hand. After the rename no record is named Anna, and Bernd's
        ' link must read "Anna B".
        DATA(Idx("Bernd")).iLNK = 1
        ReDim DATA(Idx("Bernd")).ILINK(1)
        DATA(Idx("Bernd")).ILINK(1).Name = "Anna"
        Pick(m, "Anna")
        Editor(Sub() m.Menu_Rename.PerformClick(), Sub(f) f.FileText.Text = "Anna B")
        Assert.Equal(0, Idx("Anna"))
        Assert.Equal("Anna B", DATA(Idx("Bernd")).ILINK(1).Name)
    End Sub

    <Fact>
    Public Sub LabelEditInTheTreeRenamesTheRecord()
        Dim m = Start()
        NewRec(m, "Anna")
        ASet.f7_RenameNode = True
        UI(Sub()
               ' WorkLabelEdit_Node is set as though a label edit had begun, then the after-edit
               ' handler gets the new text. Pump lets the delayed rename run before BEZ is
               ' checked.
               SetField(m, "WorkLabelEdit_Node", True)
               Invoke(m, "TreeView1_AfterLabelEdit", m.TreeView1, New NodeLabelEditEventArgs(m.TreeView1.SelectedNode, "Anna B"))
           End Sub)
        Pump(1000)
        Assert.Equal("Anna B", DATA(1).BEZ)
    End Sub

    <Fact>
    Public Sub LabelEditInTheGroupListRefusesATakenName()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        ASet.f7_RenameNode = True
        ' Item 0 of the group list is given the name Anna, which is already taken. The handler
        ' must cancel the edit, and Bernd keeps his name.
        Dim e As New LabelEditEventArgs(0, "Anna")
        UI(Sub() Invoke(m, "ListGrpAll_AfterLabelEdit", m.ListGrpAll, e))
        Pump(1000)
        Assert.True(e.CancelEdit)
        Assert.NotEqual(0, Idx("Bernd"))
    End Sub

    <Fact>
    Public Sub MoveTakesTheRecordIntoANewGroup()
        Dim m = Start()
        NewRec(m, "Anna")
        AnswerMoveTo("Freunde")
        UI(Sub() m.Menu_Move.PerformClick())
        ' GRA holds the group path with a trailing backslash; GRP holds the bare group name.
        Assert.Equal("Freunde\", DATA(1).GRA)
        Assert.Equal("Freunde", DATA(1).GRP)
    End Sub

    <Fact>
    Public Sub MoveDialogRefusesTheOwnGroupAndEnterKeepsToTheDisabledOK()
        Dim m = Start()
        NewRec(m, "Anna")
        Dim ownGroupOffered As Boolean = True
        ' With the record's own group #Neu typed, OK must be disabled. Enter in an emptied field
        ' must not move the record either, and the form is closed if it is still open.
        Answer(Of Form19)(Sub(f)
                              f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
                              f.TextGRP.Text = "#Neu"
                              ownGroupOffered = f.But_SET.Enabled
                              f.TextGRP.Text = ""
                              Invoke(f, "TextGRP_KeyPress", f.TextGRP, New KeyPressEventArgs(ChrW(13)))
                              If f.Visible Then f.Close()
                          End Sub)
        UI(Sub() m.Menu_Move.PerformClick())
        Assert.False(ownGroupOffered)
        Assert.Equal("#Neu\", DATA(1).GRA)
    End Sub

    <Fact>
    Public Sub MoveTakesEverySelectedRecordOfTheGroupList()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        NewRec(m, "Carl")
        ' New records land in #Neu, so picking it lists all three. Items 0 and 2, Anna and Carl,
        ' are selected and must move, while Bernd stays.
        PickGroup(m, "#Neu\")
        UI(Sub()
               m.ListGrpAll.Items(0).Selected = True
               m.ListGrpAll.Items(2).Selected = True
           End Sub)
        AnswerMoveTo("Freunde")
        UI(Sub() m.XMenu_Move.PerformClick())
        Assert.Equal("Freunde\", DATA(Idx("Anna")).GRA)
        Assert.Equal("#Neu\", DATA(Idx("Bernd")).GRA)
        Assert.Equal("Freunde\", DATA(Idx("Carl")).GRA)
    End Sub

    <Fact>
    Public Sub DraggingARecordOntoAGroupMovesIt()
        Dim m = Start()
        NewRec(m, "Anna")
        AnswerMoveTo("Freunde")
        UI(Sub() m.Menu_Move.PerformClick())
        NewRec(m, "Bernd")
        ' Drag and drop is switched on. The drop handler gets Bernd's node as data while the
        ' Freunde group node is selected as the target.
        ASet.f7_chkDragDrop = True
        UI(Sub()
               ' The node is taken before the selection changes to the target group.
               Dim node As TreeNode = m.TreeView1.SelectedNode
               m.TreeView1.SelectedNode = Invoke(m, "GetNode", "Freunde\")
               Invoke(m, "TreeView1_DragDrop", m.TreeView1, New DragEventArgs(New DataObject(node), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
           End Sub)
        Assert.Equal("Freunde\", DATA(Idx("Bernd")).GRA)
    End Sub

    <Fact>
    Public Sub DeleteMovesTheRecordIntoTheTrash()
        Dim m = Start()
        NewRec(m, "Anna")
        UI(Sub() m.Menu_Delete.PerformClick())
        Assert.Equal(1, DataSumme)
        ' Delete keeps the record, so DataSumme stays 1, but sets its group path to the trash
        ' group.
        Assert.Equal("Papierkorb\", DATA(1).GRA)
    End Sub

    <Fact>
    Public Sub DeleteForGoodAsksAndRemovesTheRecord()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        ' The first question is answered No, so both records remain. The second is answered Yes
        ' and removes the selected record, Bernd, leaving Anna at index 1.
        AnswerMsg(NEIN)
        UI(Sub() m.XMenu_Delete.PerformClick())
        Assert.Equal(2, DataSumme)
        AnswerMsg(JA)
        UI(Sub() m.XMenu_Delete.PerformClick())
        Assert.Equal(1, DataSumme)
        Assert.Equal("Anna", DATA(1).BEZ)
    End Sub

    <Fact>
    Public Sub EmptyingTheTrashRemovesOnlyTrashedRecords()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        ' Bernd, selected after he was created, goes into the trash. Emptying it after Yes removes
        ' only him.
        UI(Sub() m.Menu_Delete.PerformClick())
        AnswerMsg(JA)
        UI(Sub() m.Menu_Empty.PerformClick())
        Assert.Equal(1, DataSumme)
        Assert.Equal("Anna", DATA(1).BEZ)
    End Sub

    <Fact>
    Public Sub BackNextAndLastVisitedWalkTheVisitedRecords()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        NewRec(m, "Carl")
        ' With Carl created last and current, Back moves to Bernd and Next returns to Carl. The
        ' last-visited jump then goes back to Bernd, the record seen before Carl.
        UI(Sub() m.Menu_BackID.PerformClick())
        Assert.Equal("Bernd", DATA(DataIndex).BEZ)
        UI(Sub() m.Menu_NextID.PerformClick())
        Assert.Equal("Carl", DATA(DataIndex).BEZ)
        UI(Sub() Invoke(m, "SymbolBlatt_GoLast_Click", Nothing, EventArgs.Empty))
        Assert.Equal("Bernd", DATA(DataIndex).BEZ)
    End Sub

    <Fact>
    Public Sub GoFolderShowsTheRecordSelectedInTheGroupList()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        ' GoFolder selects the group of the current record, #Neu, and marks that record, Bernd, in
        ' its list.
        UI(Sub() Invoke(m, "SymbolBlatt_GoFolder_Click", Nothing, EventArgs.Empty))
        Assert.Equal("#Neu", UI(Function() m.TreeView1.SelectedNode.Text))
        Assert.Equal("Bernd", UI(Function() m.ListGrpAll.SelectedItems(0).Text))
    End Sub

    <Fact>
    Public Sub DetailsShowTheRecord()
        Dim m = Start()
        NewRec(m, "Anna")
        Dim shown As String = Nothing
        Answer(Of Form21)(Sub(f)
                              shown = f.LabAdress.Text
                              f.Close()
                          End Sub)
        UI(Sub() m.Menu_Details.PerformClick())
        ' The details dialog shows the group path followed by the record name.
        Assert.Equal("#Neu\Anna", shown)
    End Sub

    <Fact>
    Public Sub StatusColourAndItsLabelsAreSet()
        Dim m = Start()
        NewRec(m, "Anna")
        ' The red status stores Rot in STA. Form74 then renames status item 1 to Dringend, and the
        ' red menu entry takes that label.
        UI(Sub() m.ContextS_Red.PerformClick())
        Assert.Equal("Rot", DATA(1).STA)
        Answer(Of Form74)(Sub(f)
                              f.ListSet.Items(1).Selected = True
                              ' The after-edit handler is called directly, and the item text is
                              ' also set, as a typed edit would leave it.
                              Invoke(f, "ListSet_AfterLabelEdit", f.ListSet, New LabelEditEventArgs(1, "Dringend"))
                              f.ListSet.Items(1).Text = "Dringend"
                              f.But_OK.PerformClick()
                          End Sub)
        UI(Sub() m.ContextS_Rename.PerformClick())
        Assert.Equal("Dringend", UI(Function() m.ContextS_Red.Text))
    End Sub

    <Fact>
    Public Sub CopiesToTheClipboardHoldTheAddress()
        Dim m = Start()
        NewRec(m, "Muster", Sub(f)
                                f.Text01.Text = "Anna"
                                f.Text07.Text = "Bonn"
                            End Sub)
        UI(Sub() m.Menu_CopyZ.PerformClick())
        Assert.Contains("Bonn", UI(Function() Clipboard.GetText()))
        UI(Sub()
               Clipboard.Clear()
               ' WhatCopyToClipBoard is set to 1 and CopyClipboard is called with False and True.
               ' The clipboard must then equal the address box text.
               SetField(m, "WhatCopyToClipBoard", 1)
               Invoke(m, "CopyClipboard", False, True)
           End Sub)
        Assert.Equal(UI(Function() m.TextAdress.Text), UI(Function() Clipboard.GetText()))
    End Sub
End Class

' Jobs in the record editor Form2.
Public Class EditorTests
    ''' <summary>
    ''' Calls a handler by name with empty EventArgs; sender defaults to Nothing.
    ''' </summary>
    Private Shared Sub Click(f As Form, handler As String, Optional sender As Object = Nothing)
        Invoke(f, handler, sender, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub LinksOfANewRecordGetTheirBackLinksOnSave()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Carl", Sub(f)
                              ' The link tab is selected and DoEvents runs, so that its record
                              ' list is filled before Anna is picked.
                              f.TabControl1.SelectedTab = f.TabLnk
                              Application.DoEvents()
                              f.ListData.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Anna").Selected = True
                              f.But_LnkAdd.PerformClick()
                          End Sub)
        ' Saving Carl writes his link to Anna and also gives Anna a back link to Carl.
        Assert.Equal("Anna", DATA(Idx("Carl")).ILINK(1).Name)
        Assert.Equal("Carl", DATA(Idx("Anna")).ILINK(1).Name)
    End Sub

    <Fact>
    Public Sub LinksAreRenamedReorderedAndRemoved()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        NewRec(m, "Carl", Sub(f)
                              f.TabControl1.SelectedTab = f.TabLnk
                              Application.DoEvents()
                              For Each n In {"Anna", "Bernd"}
                                  f.ListData.Items.Cast(Of ListViewItem).First(Function(i) i.Text = n).Selected = True
                                  f.But_LnkAdd.PerformClick()
                              Next
                          End Sub)
        ' Carl's links start as Anna, Bernd. Anna gets the label Schwester, Down moves her below
        ' Bernd, and the new first entry, Bernd, is deleted. That leaves one link, Anna with
        ' Schwester, and Bernd loses his back link.
        Editor(Sub() m.Menu_Edit.PerformClick(), Sub(f)
                                                     f.TabControl1.SelectedTab = f.TabLnk
                              Application.DoEvents()
                                                     f.ListLnk.Items(0).Selected = True
                                                     ' BeforeLabelEdit and AfterLabelEdit are called
                                                     ' directly, and the item text is set by hand, as a
                                                     ' typed edit would leave it.
                                                     Invoke(f, "ListLnk_BeforeLabelEdit", f.ListLnk, New LabelEditEventArgs(0))
                                                     Invoke(f, "ListLnk_AfterLabelEdit", f.ListLnk, New LabelEditEventArgs(0, "Schwester"))
                                                     f.ListLnk.Items(0).Text = "Schwester"
                                                     f.But_Unten.PerformClick()
                                                     f.ListLnk.Items(0).Selected = True
                                                     f.But_LnkDel.PerformClick()
                                                 End Sub)
        Dim c = DATA(Idx("Carl"))
        Assert.Equal(1, c.iLNK)
        Assert.Equal("Anna", c.ILINK(1).Name)
        Assert.Equal("Schwester", c.ILINK(1).Whois)
        Assert.Equal(0, DATA(Idx("Bernd")).iLNK)
    End Sub

    <Fact>
    Public Sub ContactListEditedInForm20IsSaved()
        Dim m = Start()
        NewRec(m, "Anna")
        ' The Form20 answer adds one phone entry and confirms. The dialog is opened by the phone
        ' button of the private tab.
        Answer(Of Form20)(Sub(f)
                              f.TextEdit.Text = "0228 123"
                              f.But_Add.PerformClick()
                              f.But_OK.PerformClick()
                          End Sub)
        Editor(Sub() m.Menu_Edit.PerformClick(), Sub(f)
                                                     f.TabControl1.SelectedTab = f.TabPrivat
                                                     f.But_PTelefon.PerformClick()
                                                 End Sub)
        Assert.Equal(1, DATA(1).pTANZ)
        Assert.Equal("0228 123", DATA(1).pPTelefon(1).Whois)
    End Sub

    <Fact>
    Public Sub CapitalAfterASpaceReplacesTheSelectionAtTheCaret()
        Dim m = Start()
        Dim typed As String = Nothing
        NewRec(m, "Anna", Sub(f)
                              f.CheckUpper.Checked = True
                              f.EditText4.Text = "Max xyz "
                              f.EditText4.Select(4, 3)
                              ' With CheckUpper on, "xyz" (4,3) is selected and m is typed. The
                              ' letter replaces the selection, and because a space stands before
                              ' the caret it becomes M, giving "Max M ".
                              Invoke(f, "EditText4_KeyPress", f.EditText4, New KeyPressEventArgs("m"c))
                              typed = f.EditText4.Text
                          End Sub)
        Assert.Equal("Max M ", typed)
    End Sub

    <Fact>
    Public Sub ContactListRefusesAnEntryThatDiffersOnlyBySpaces()
        Dim m = Start()
        NewRec(m, "Anna")
        Answer(Of Form20)(Sub(f)
                              f.TextEdit.Text = "0228 123"
                              f.But_Add.PerformClick()
                              ' The second entry differs only by a trailing space, so the list
                              ' keeps one entry and pTANZ is 1.
                              f.TextEdit.Text = "0228 123 "
                              f.But_Add.PerformClick()
                              f.But_OK.PerformClick()
                          End Sub)
        Editor(Sub() m.Menu_Edit.PerformClick(), Sub(f)
                                                     f.TabControl1.SelectedTab = f.TabPrivat
                                                     f.But_PTelefon.PerformClick()
                                                 End Sub)
        Assert.Equal(1, DATA(1).pTANZ)
    End Sub

    <Fact>
    Public Sub IbanFillsBankCodeAccountAndBankFromTheBicList()
        Dim m = Start()
        NewRec(m, "Anna", Sub(f)
                              ' IBAN_CHECK takes the German IBAN apart. The 18 digits after DE89
                              ' give bank code 37040044 and account 0532013000, and the BIC and
                              ' bank name come from the BIC list.
                              f.Text71.Text = "DE89 3704 0044 0532 0130 00"
                              Invoke(f, "IBAN_CHECK")
                          End Sub)
        Assert.Equal("37040044", SecureToString(DATA(1).BLZ, 0))
        Assert.Equal("0532013000", SecureToString(DATA(1).Konto, 0))
        Assert.Equal("COBADEFFXXX", SecureToString(DATA(1).BIC, 0))
        Assert.Equal("Commerzbank Köln", DATA(1).Bank)
    End Sub

    <Fact>
    Public Sub SwapExchangesFirstAndLastName()
        Dim m = Start()
        NewRec(m, "Muster", Sub(f)
                                f.Text01.Text = "Anna"
                                ' The swap button exchanges the name fields, so BEZ becomes "Anna
                                ' - Muster".
                                f.But_Taf.PerformClick()
                            End Sub)
        Assert.Equal("Anna", DATA(1).Nachname)
        Assert.Equal("Muster", DATA(1).Vorname)
        Assert.Equal("Anna - Muster", DATA(1).BEZ)
    End Sub

    <Fact>
    Public Sub NotesAreFormattedBoldAndColoured()
        Dim m = Start()
        Dim picked As Color
        Answer(Of Form16)(Sub(f)
                              ' The colour at pixel 5,5 of the palette image is read, and the same
                              ' point is clicked, so the expected colour is known.
                              picked = DirectCast(f.PicColor.Image, Bitmap).GetPixel(5, 5)
                              Invoke(f, "PicColor_MouseDown", f.PicColor, New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
                          End Sub)
        Dim bold As Boolean, colour As Color
        NewRec(m, "Anna", Sub(f)
                              f.TabControl1.SelectedTab = f.TabOther
                              f.RtfBox.Text = "Hallo Welt"
                              f.RtfBox.Select(0, 5)
                              ' The first five characters, Hallo, are made bold, then coloured
                              ' through ButC, which opens Form16. They are selected again to read
                              ' the format back, and the saved note holds the RTF bold mark.
                              Click(f, "ButF_Click")
                              Invoke(f, "ButC_MouseDown", f.ButC, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                              f.RtfBox.Select(0, 5)
                              bold = f.RtfBox.SelectionFont.Bold
                              colour = f.RtfBox.SelectionColor
                          End Sub)
        Assert.True(bold)
        Assert.Equal(picked.ToArgb(), colour.ToArgb())
        Assert.Contains("\b", DATA(1).Bemerkung)
    End Sub

    <Fact>
    Public Sub TimeFromForm25IsAddedToTheDate()
        Dim m = Start()
        Answer(Of Form25)(Sub(f)
                              ' Form25 gets a click on BezS01 before OK. But_Uhr1 then appends a
                              ' time to the date after " - ", as the pattern checks.
                              Invoke(f, "BezS01_MouseDown", f.BezS01, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                              f.But_OK.PerformClick()
                          End Sub)
        NewRec(m, "Anna", Sub(f)
                              f.EditText3.Text = "01.02.2024"
                              Click(f, "But_Uhr1_Click")
                          End Sub)
        Assert.Matches("^01\.02\.2024 - \d\d:\d\d$", DATA(1).Feld3)
    End Sub

    <Fact>
    Public Sub TagsPickedFromTheListAreJoined()
        Dim m = Start()
        NewRec(m, "Anna", Sub(f)
                              ' The items are added by hand. Picking each one joins it into TAGS
                              ' with a dash, in the order picked.
                              f.ComboBoxTags.Items.AddRange({"Sport", "Musik"})
                              f.ComboBoxTags.SelectedItem = "Sport"
                              f.ComboBoxTags.SelectedItem = "Musik"
                          End Sub)
        Assert.Equal("Sport-Musik", DATA(1).TAGS)
    End Sub

    <Fact>
    Public Sub DocumentFolderDroppedOnItsFieldIsSaved()
        Dim m = Start()
        Dim dir = Path.Combine(Home, "Akten")
        Directory.CreateDirectory(dir)
        ' A folder path dropped on Text63 is stored in DatOrdner.
        NewRec(m, "Anna", Sub(f) Invoke(f, "Text63_DragDrop", f.Text63, New DragEventArgs(New DataObject(DataFormats.FileDrop, {dir}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Assert.Equal(dir, DATA(1).DatOrdner)
    End Sub

    <Fact>
    Public Sub PhotoIsCroppedToTheDrawnRectangle()
        Dim m = Start()
        Dim file = Path.Combine(Home, "foto.png")
        ' A blank 300x200 PNG to load as the photo.
        Using b As New Bitmap(300, 200)
            b.Save(file, Drawing.Imaging.ImageFormat.Png)
        End Using
        Answer(Of Form28)(Sub(f) f.BeginInvoke(Sub()
                                                   ' Down at 20,20, then move and up at 120,120, draw
                                                   ' the crop rectangle before Cut and OK. The saved
                                                   ' photo must then be smaller than the source in both
                                                   ' directions.
                                                   For Each ev In {"FotoBox_MouseDown", "FotoBox_MouseMove", "FotoBox_MouseUp"}
                                                       Dim p = If(ev = "FotoBox_MouseDown", 20, 120)
                                                       Invoke(f, ev, f.FotoBox, New MouseEventArgs(MouseButtons.Left, 1, p, p, 0))
                                                   Next
                                                   f.But_Cut.PerformClick()
                                                   f.But_OK.PerformClick()
                                               End Sub))
        NewRec(m, "Anna", Sub(f) Invoke(f, "FotoBox_DragDrop", f.FotoBox, New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Using img = Image.FromStream(New MemoryStream(DATA(1).FotoBytes))
            Assert.True(img.Width < 300 AndAlso img.Height < 200, img.Width & "x" & img.Height)
        End Using
    End Sub

    <Fact>
    Public Sub PhotoIsAddedRotatedBrightenedAndRemoved()
        Dim m = Start()
        Dim file = Path.Combine(Home, "foto.png")
        Using b As New Bitmap(300, 200)
            b.Save(file, Drawing.Imaging.ImageFormat.Png)
        End Using
        Answer(Of Form28)(Sub(f) f.BeginInvoke(Sub()
                                                   ' Rotate turns the 300x200 image on its side, so its
                                                   ' height exceeds its width. Gamma opens Form29,
                                                   ' whose scroll value of 50 must leave pixel 10,10
                                                   ' other than transparent black.
                                                   f.But_Rotate.PerformClick()
                                                   f.But_Gamma.PerformClick()
                                                   f.But_OK.PerformClick()
                                               End Sub))
        Answer(Of Form29)(Sub(f)
                              f.HScrollBar1.Value = 50
                              Invoke(f, "HScrollBar1_Scroll", f.HScrollBar1, New ScrollEventArgs(ScrollEventType.EndScroll, 50))
                              f.ButOK.PerformClick()
                          End Sub)
        NewRec(m, "Anna", Sub(f) Invoke(f, "FotoBox_DragDrop", f.FotoBox, New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy)))
        Using img = Image.FromStream(New MemoryStream(DATA(1).FotoBytes))
            Assert.True(img.Height > img.Width)
            Assert.NotEqual(Color.FromArgb(0, 0, 0, 0).ToArgb(), DirectCast(img, Bitmap).GetPixel(10, 10).ToArgb())
        End Using
        Editor(Sub() m.Menu_Edit.PerformClick(), Sub(f)
                                                     f.TabControl1.SelectedTab = f.TabFoto
                                                     ' But_Pic_No removes the photo, so FotoBytes is
                                                     ' Nothing after saving.
                                                     Click(f, "But_Pic_No_Click")
                                                 End Sub)
        Assert.Null(DATA(1).FotoBytes)
    End Sub
End Class
