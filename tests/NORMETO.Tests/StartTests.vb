Public Class StartTests
    <Fact>
    Public Sub MainWindowStartsOnAFreshDataFolder()
        Fresh()
        Dim f = Main()
        Assert.True(UI(Function() f.Visible))
        Assert.True(Directory.Exists(Path.Combine(Home, "Normeto6 - Datenbank")))
        Assert.Equal(0, NORMETO.Grund.DataSumme)
    End Sub
End Class
