Imports NORMETO
Imports NORMETO.Grund
Public Class Scratch
    Sub Shot(name As String)
        Dim t = Now.AddMilliseconds(700)
        Do While Now < t : Application.DoEvents() : Loop
        Process.Start("import", "-window root /tmp/rec-shots/" & name & ".png").WaitForExit()
    End Sub
    Sub Dump(t As String)
        Console.WriteLine("== " & t & ": n=" & DataSumme & " idx=" & DataIndex & " unanswered=" & String.Join(";", Unanswered))
        For i = 1 To DataSumme
            Console.WriteLine("  " & i & ": " & DATA(i).BEZ & " | " & DATA(i).GRA & " | lnk=" & DATA(i).iLNK & " sta=" & DATA(i).STA)
        Next
        Unanswered.Clear()
    End Sub
    <Fact>
    Public Sub Explore()
        Dim m = Start()
        NewRec(m, "Anna", Sub(f) f.Text01.Text = "Anna")
        NewRec(m, "Bernd")
        NewRec(m, "Carl")
        Dump("3 new")
        Pick(m, "Anna - Anna") : Pick(m, "Bernd") : Pick(m, "Carl")
        Console.WriteLine("TNav=" & CStr(Field(m, "TNav")) & " TnAnz=" & CStr(Field(m, "TnAnz")) & " Z01=" & m.ContextZ01.Text & " Z02=" & m.ContextZ02.Text & " Z03=" & m.ContextZ03.Text)
        UI(Sub() m.Menu_BackID.PerformClick())
        Console.WriteLine("back -> " & DATA(DataIndex).BEZ)
        UI(Sub() m.Menu_NextID.PerformClick())
        Console.WriteLine("next -> " & DATA(DataIndex).BEZ)
        UI(Sub() Invoke(m, "SymbolBlatt_GoLast_Click", Nothing, EventArgs.Empty))
        Console.WriteLine("last -> " & DATA(DataIndex).BEZ & " Z01=" & m.ContextZ01.Text & " Z02=" & m.ContextZ02.Text)
        UI(Sub() Invoke(m, "Intern_GoFolder"))
        Console.WriteLine("gofolder -> sel=" & m.TreeView1.SelectedNode.FullPath & " list=" & m.ListGrpAll.Items.Count & " selItems=" & m.ListGrpAll.SelectedItems.Count & " vis=" & m.ListGrpAll.Visible)
        UI(Sub() Invoke(m, "ContextS_Set", 1))
        Dump("status red")
        Answer(Of Form74)(Sub(f)
                              Try
                              Shot("74")
                              f.ListSet.Items(1).Text = "Dringend"
                              f.But_OK.PerformClick()
                              Catch ex As Exception
                              Console.WriteLine(ex.ToString())
                              End Try
                          End Sub)
        UI(Sub() m.ContextS_Rename.PerformClick())
        Console.WriteLine("status label: " & ASet.f7_Status1 & " / " & m.ContextS_Red.Text)
        Pick(m, "Anna - Anna")
        UI(Sub() Invoke(m, "CopyAllClipboard"))
        Console.WriteLine("clip all: [" & UI(Function() Clipboard.GetText()) & "]")
        UI(Sub() SetField(m, "WhatCopyToClipBoard", 1))
        UI(Sub() Invoke(m, "CopyClipboard", False, True))
        Console.WriteLine("clip addr: [" & UI(Function() Clipboard.GetText()) & "]")
        Answer(Of Form21)(Sub(f)
                              Shot("21-details")
                              f.Close()
                          End Sub)
        UI(Sub() Invoke(m, "Intern_Details_File"))
        Dump("details")
        ASet.f7_RenameNode = True
        UI(Sub()
               Dim n = m.TreeView1.SelectedNode
               SetField(m, "WorkLabelEdit_Node", True)
               Invoke(m, "TreeView1_AfterLabelEdit", m.TreeView1, New NodeLabelEditEventArgs(n, "Anna Neu"))
           End Sub)
        Threading.Thread.Sleep(1500) : UI(Sub() Application.DoEvents())
        Dump("label edit tree")
        Pick(m, "Bernd")
        UI(Sub() Invoke(m, "ListGrpAll_AfterLabelEdit", m.ListGrpAll, New LabelEditEventArgs(0, "Bernd Neu")))
        Threading.Thread.Sleep(1500) : UI(Sub() Application.DoEvents())
        Dump("label edit list")
        ' drag Carl onto a new group
        Answer(Of Form22)(Sub(f)
                              f.TextGRP.Text = "Arbeit"
                              f.But_SET.PerformClick()
                          End Sub)
        UI(Sub() m.TreeView1.SelectedNode = m.TreeView1.Nodes(0))
        UI(Sub() Invoke(m, "Intern_GRP_New"))
        Console.WriteLine("grp new: sel=" & m.TreeView1.SelectedNode.FullPath)
        ASet.f7_chkDragDrop = True
        UI(Sub()
               Dim grp = m.TreeView1.SelectedNode
               Dim carl As TreeNode = Invoke(m, "GetNode", "#Neu\Carl\")
               m.TreeView1.SelectedNode = grp
               SetField(m, "TreeDragIsRun", False)
               Invoke(m, "TreeView1_DragDrop", m.TreeView1, New DragEventArgs(New DataObject(carl), 0, 0, 0, DragDropEffects.Move, DragDropEffects.Move))
           End Sub)
        Dump("drag")
        UI(Sub() Application.DoEvents())
        Shot("22-after")
    End Sub
End Class
