Imports NORMETO
Imports NORMETO.Grund
Public Class Scratch
    Sub Shot(name As String)
        Process.Start("import", "-window root /tmp/rec-shots/" & name & ".png").WaitForExit()
    End Sub
    Sub Dump(t As String)
        Console.WriteLine("== " & t & ": n=" & DataSumme & " idx=" & DataIndex & " unanswered=" & String.Join(";", Unanswered))
        For i = 1 To DataSumme
            Console.WriteLine("  " & i & ": " & DATA(i).BEZ & " | " & DATA(i).GRA & " | lnk=" & DATA(i).iLNK)
        Next
        Unanswered.Clear()
    End Sub
    <Fact>
    Public Sub Explore()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        NewRec(m, "Carl")
        Dump("3 new")
        Pick(m, "Bernd")
        Console.WriteLine("sel idx " & DataIndex)
        Editor(Sub() Invoke(m, "Intern_Copy"), Sub(f) f.Text01.Text = "Kopiert")
        Dump("copy")
        Pick(m, "Anna")
        Editor(Sub() Invoke(m, "Intern_Rename"), Sub(f) f.FileText.Text = "Anna2")
        Dump("rename")
        Pick(m, "Carl")
        Answer(Of Form19)(Sub(f)
                              f.TreeView1.SelectedNode = f.TreeView1.Nodes(0)
                              f.TextGRP.Text = "Freunde"
                              f.But_SET.PerformClick()
                          End Sub)
        UI(Sub() Invoke(m, "Intern_Move"))
        Dump("move")
        Pick(m, "Bernd")
        UI(Sub() Invoke(m, "Intern_Delete", False))
        Dump("trash")
        Pick(m, "Anna2")
        AnswerMsg(JA)
        UI(Sub() Invoke(m, "Intern_Delete", True))
        Dump("delete for good")
        AnswerMsg(JA)
        UI(Sub() Invoke(m, "Intern_Empty"))
        Dump("empty")
        UI(Sub() Application.DoEvents())
        Shot("10-records")
    End Sub
End Class
