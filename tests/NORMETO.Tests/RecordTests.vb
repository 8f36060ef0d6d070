Imports NORMETO
Imports NORMETO.Grund

' Jobs on records in the main window and the record editor Form2, run through the program's own handlers.
Public Module Rec
    ''' <summary>Fresh data folder, first-start dialog closed, main window started.</summary>
    Public Function Start() As Form1
        Fresh()
        Answer(Of Form11)(Sub(f) f.Close())
        Return Main()
    End Function

    ''' <summary>Runs job on the main window; the next Form2 gets fill once it has started, then saves (or cancels).</summary>
    Public Sub Editor(job As Action, fill As Action(Of Form2), Optional save As Boolean = True)
        Answer(Of Form2)(Sub(f)
                             Do Until CBool(Field(f, "isStartFull"))
                                 Application.DoEvents()
                             Loop
                             fill(f)
                             If save Then f.But_SET.PerformClick() Else f.But_ESC.PerformClick()
                         End Sub)
        UI(job)
    End Sub

    ''' <summary>A new record through Intern_New; its last name (which a new record needs) and so its name are name.</summary>
    Public Sub NewRec(m As Form1, name As String, Optional fill As Action(Of Form2) = Nothing)
        Editor(Sub() Invoke(m, "Intern_New"), Sub(f)
                                                  f.Text02.Text = name
                                                  fill?.Invoke(f)
                                              End Sub)
    End Sub

    ''' <summary>Index of the record named bez, 0 if none.</summary>
    Public Function Idx(bez As String) As Integer
        For i = 1 To DataSumme
            If DATA(i).BEZ = bez Then Return i
        Next
        Return 0
    End Function

    ''' <summary>Selects the record named bez in the tree, as a click on it does.</summary>
    Public Sub Pick(m As Form1, bez As String)
        UI(Sub() m.TreeView1.SelectedNode = Invoke(m, "GetNode", DATA(Idx(bez)).GRA & bez & "\"))
    End Sub
End Module

Public Class RecordTests
End Class
