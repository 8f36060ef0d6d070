' Jobs that rest on the program's own resources: sample database, bank list, vCard table, info text.
Public Class ResourceTests
    ''' <summary>Starts as after the first-start choice of the sample database (it writes MusterDB as the data file).</summary>
    Private Shared Function StartWithSample() As NORMETO.Form1
        ' The data folder is emptied first, so the only database present is the sample written on
        ' the next two lines.
        Fresh()
        Directory.CreateDirectory(Path.Combine(Home, "Normeto6 - Datenbank"))
        ' The bytes go into the data folder under normeto.adbx before the main window starts, so
        ' startup opens the sample instead of an empty database.
        File.WriteAllBytes(Path.Combine(Home, "Normeto6 - Datenbank", "normeto.adbx"), NORMETO.My.Resources.MusterDB)
        Return Main()
    End Function

    <Fact>
    Public Sub SampleDatabaseOpensWithItsRecords()
        StartWithSample()
        ' The sample holds four records, so any other count means the embedded resource was not
        ' opened or not read in full.
        Assert.Equal(4, NORMETO.Grund.DataSumme)
    End Sub

    <Fact>
    Public Sub VCardExportWritesUmlautsAsUtf8Escapes()
        Dim f = StartWithSample()
        Dim vcf = Path.Combine(Home, "m.vcf")
        ' FindIndex gives -1 when no record has this surname, and that index would then be passed
        ' on to the export.
        Dim i = Array.FindIndex(NORMETO.Grund.DATA, Function(d) d.Nachname = "Müller")
        UI(Sub() Invoke(f, "VCard_WriteFile", vcf, i))
        ' In the expected N line, surname and given name are written entirely as =XX escapes, so a
        ' multi-byte UTF-8 character such as an umlaut shows up as two escapes.
        Assert.Contains("N;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:=4D=C3=BC=6C=6C=65=72;=4A=C3=BC=72=67=65=6E;;;", File.ReadAllText(vcf))
    End Sub

    <Fact>
    Public Sub BankCodeFillsBankNameAndBic()
        Main()
        UI(Sub()
               Using d As New NORMETO.Form2
                   ' Only the bank code is filled in, so the name and BIC checked below can come
                   ' only from the program's bank list.
                   d.Text74.Text = "37040044"
                   Invoke(d, "Get_BicName", 0)
                   Assert.Equal("Commerzbank Köln", d.Text70.Text)
                   Assert.Equal("COBADEFFXXX", d.Text72.Text)
               End Using
           End Sub)
    End Sub

    <Fact>
    Public Sub ExternInfoTextLoadsAsRtf()
        Main()
        UI(Sub()
               Using d As New NORMETO.Form7
                   Invoke(d, "Read_Extern")
                   ' The marker text in the loaded RTF shows that the built-in info text was read
                   ' into the box.
                   Assert.Contains("#Extern1#", d.RtfBox.Text)
               End Using
           End Sub)
    End Sub
End Class
