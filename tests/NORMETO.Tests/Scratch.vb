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
            Console.WriteLine("  " & i & ": " & DATA(i).BEZ & " | " & DATA(i).GRA & " | lnk=" & DATA(i).iLNK & If(DATA(i).iLNK > 0, "(" & DATA(i).ILINK(1).Name & ")", "") & " tel=" & DATA(i).pTANZ & " bank=" & DATA(i).Bank & " " & SecureToString(DATA(i).BIC, 0) & " tags=" & DATA(i).TAGS & " f3=" & DATA(i).Feld3 & " ord=" & DATA(i).DatOrdner & " foto=" & If(DATA(i).FotoBytes Is Nothing, 0, DATA(i).FotoBytes.Length) & " vn=" & DATA(i).Vorname & " nn=" & DATA(i).Nachname)
        Next
        Unanswered.Clear()
    End Sub
    <Fact>
    Public Sub Explore()
        Dim m = Start()
        NewRec(m, "Anna")
        NewRec(m, "Bernd")
        NewRec(m, "Carl", Sub(f)
                              f.TabControl1.SelectedTab = f.TabLnk
                              Application.DoEvents()
                              f.ListData.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Anna").Selected = True
                              f.But_LnkAdd.PerformClick()
                              Console.WriteLine("lnk items " & f.ListLnk.Items.Count)
                          End Sub)
        Dump("link on new")
        Pick(m, "Bernd")
        Answer(Of Form20)(Sub(f)
                              f.TextEdit.Text = "0228 123"
                              Console.WriteLine("add " & f.But_Add.CanSelect)
                              f.But_Add.PerformClick()
                              Console.WriteLine("ok " & f.But_OK.CanSelect)
                              f.But_OK.PerformClick()
                          End Sub)
        Answer(Of Form25)(Sub(f)
                              Invoke(f, "BezS01_MouseDown", f.BezS01, New MouseEventArgs(MouseButtons.Left, 1, 1, 1, 0))
                              Console.WriteLine("25ok " & f.But_OK.CanSelect)
                              f.But_OK.PerformClick()
                          End Sub)
        Editor(Sub() Invoke(m, "Intern_Edit", ""), Sub(f)
                                                     Try
                                                     f.TabControl1.SelectedTab = f.TabPrivat
                                                     Console.WriteLine("ptel " & f.But_PTelefon.CanSelect)
                                                     f.But_PTelefon.PerformClick()
                                                     f.TabControl1.SelectedTab = f.TabPost
                                                     f.Text01.Text = "Vor"
                                                     Console.WriteLine("taf " & f.But_Taf.CanSelect & f.But_Taf.Visible & f.But_Taf.Enabled)
                                                     f.But_Taf.PerformClick()
                                                     f.TabControl1.SelectedTab = f.TabZA
                                                     f.EditText3.Text = "01.02.2024"
                                                     f.But_Uhr1.PerformClick()
                                                     Console.WriteLine("f3 " & f.EditText3.Text)
                                                     f.TabControl1.SelectedTab = f.TabOther
                                                     f.RtfBox.Text = "Hallo Welt"
                                                     f.RtfBox.Select(0, 5)
                                                     Console.WriteLine("butf " & f.ButF.CanSelect)
                                                     f.ButF.PerformClick()
                                                     Console.WriteLine("bold " & f.RtfBox.SelectionFont.Bold)
                                                     Shot("2-edit")
                                                     Catch ex As Exception
                                                     Console.WriteLine(ex.ToString())
                                                     End Try
                                                 End Sub)
        Dump("bernd edit")
        Console.WriteLine(DATA(Idx("Bernd")).Bemerkung)
    End Sub
End Class
