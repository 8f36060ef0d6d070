Imports NORMETO

''' <summary>
''' Drives the first-start, print and donor dialogs through the methods that show them.
''' </summary>
Public Class DialogTests
    ''' <summary>Runs job on the UI thread; closes every other modal dialog it opens and returns their names.</summary>
    Private Shared Function Shown(job As Action) As List(Of String)
        Dim seen As New List(Of String)
        UI(Sub()
               ' The timer ticks while job is inside a modal dialog, since that dialog's loop also
               ' pumps its messages; every 50 ms each visible modal form other than Form11 and
               ' Form92 is recorded and closed.
               Dim t As New Timer With {.Interval = 50}
               AddHandler t.Tick, Sub()
                                      ' ToList takes a snapshot, as closing forms changes
                                      ' Application.OpenForms while it is walked.
                                      For Each d In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible AndAlso
                                          Not TypeOf x Is Form11 AndAlso Not TypeOf x Is Form92).ToList()
                                          seen.Add(d.GetType().Name & ": " & d.Text)
                                          d.Close()
                                      Next
                                  End Sub
               t.Start()
               job()
               ' Disposing stops the timer, so no later dialog gets closed by it.
               t.Dispose()
           End Sub)
        Return seen
    End Function

    <Fact>
    Public Sub FirstStartChoicesReachTheirBranches()
        Dim f = Start()
        ' Expected text per choice: the button with Tag 1 to 4 must show a dialog containing
        ' branch(0) to branch(3); choice 2, for example, shows the one whose caption contains the
        ' import text.
        Dim branch = {"Form2: ", "Datei für den Import", "Backup für Wiederherstellung", "Form71: "}
        For c = 1 To 4
            ' pick copies c so each answer keeps its own choice rather than the loop variable the
            ' lambdas would share.
            Dim pick = c
            Answer(Of Form11)(Sub(d) d.Controls.OfType(Of Button).First(Function(x) CStr(x.Tag) = CStr(pick)).PerformClick())
            Dim seen = Shown(Sub() Invoke(f, "Database_Greeting"))
            Assert.Contains(seen, Function(s) s.Contains(branch(c - 1)))
        Next
        ' Closing the greeting leads nowhere, whatever the last answer was.
        Answer(Of Form11)(Sub(d) d.Close())
        Assert.Empty(Shown(Sub() Invoke(f, "Database_Greeting")))

        AnswerMsg(Grund.OK)
        Answer(Of Form11)(Sub(d) d.But_Sample.PerformClick())
        UI(Sub() Invoke(f, "Database_Greeting"))
        ' The sample choice writes the database file and leaves the main window hidden.
        Assert.True(File.Exists(Grund.DataFolder & Grund.DataFile))
        Assert.False(UI(Function() f.Visible))
    End Sub

    <Fact>
    Public Sub PrintSettingsReachThePrintCode()
        Dim f = Start()
        UI(Sub()
               ReDim Grund.DATA(1)
               Grund.DATA(1).BEZ = "Muster, Erika" : Grund.DATA(1).GRP = "Familie" : Grund.DATA(1).MARK = True
               Grund.DataSumme = 1
           End Sub)
        Answer(Of Form26)(Sub(d)
                              d.Chk_Grp.Checked = True
                              d.But_OK.PerformClick()
                          End Sub)
        UI(Sub()
               Invoke(f, "Intern_Print", 6)
               Invoke(f, "PrintGet_DataP", 1)
               f.Print_Close()
           End Sub)
        Dim rows = CType(Field(f, "ListTab"), Grund.ZUZU())
        Assert.Contains(rows, Function(r) r.Art = 150 AndAlso r.Row1 = "Familie")
    End Sub

    <Fact>
    Public Sub DonorNameIsKeptOnlyOnOK()
        Dim f = Start()
        ' Through the caller only as far as the dialog: cancelled, so no key is made.
        Grund.ANT93Bez = "Erika Muster"
        Answer(Of Form93)(Sub(d) d.But_ESC.PerformClick())
        UI(Sub() Invoke(f, "Intern_KeyGreateUser"))
        Assert.Equal("", Grund.ANT93Bez)

        Answer(Of Form93)(Sub(d)
                              d.TextName.Text = "Max Muster"
                              d.But_OK.PerformClick()
                          End Sub)
        ' Shown directly: OK alone keeps the typed name in ANT93Bez.
        UI(Sub() Call New Form93().ShowDialog())
        Assert.Equal("Max Muster", Grund.ANT93Bez)
    End Sub
End Class
