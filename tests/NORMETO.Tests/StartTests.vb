''' <summary>
''' Starting the main window on an empty home must create the database folder, open with zero
''' records, and show the Form11 greeting, which is answered by closing it; afterwards no prepared
''' answer may remain unused.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub MainWindowStartsOnAFreshDataFolder()
        Fresh()
        Dim greeted As Boolean
        Answer(Of NORMETO.Form11)(Sub(f)
                                      greeted = True
                                      f.Close()
                                  End Sub)
        Dim f1 = Main()
        Assert.True(UI(Function() f1.Visible))
        Assert.True(Directory.Exists(Path.Combine(Home, "Normeto6 - Datenbank")))
        Assert.Equal(0, NORMETO.Grund.DataSumme)
        Assert.True(greeted)
        Assert.Empty(Unanswered)
    End Sub
End Class
