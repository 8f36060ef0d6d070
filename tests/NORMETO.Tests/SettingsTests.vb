Imports NORMETO
Imports NORMETO.Tests.DatabaseTests

' Settings jobs: the settings dialog (Form7), the settings file kept between starts, its export,
' import and reset.
Public Class SettingsTests
    <Fact>
    Public Sub DialogSavesThePageAndTheMainWindowAppliesIt()
        Dim f = WithRecords("Anna Muster")
        Dim okShown As Boolean
        Settings(f, Sub(d)
                        d.CheckLines.Checked = False
                        d.TreeText.Text = "Adressen"
                        ' The OK button's visibility is read before the click.
                        okShown = d.But_OK.Visible
                        Invoke(d, "But_OK_Click", d, EventArgs.Empty)
                    End Sub)
        Assert.True(okShown)
        Assert.False(UI(Function() f.TreeView1.ShowLines))
        Assert.Equal("Adressen", UI(Function() f.TreeView1.Nodes(0).Text))
        ' This starts as True so that the assert below fails if the reopened dialog never runs
        ' this callback.
        Dim shown As Boolean = True
        ' The dialog is reopened in a restarted program, so the unchecked lines option must come
        ' from the stored settings file.
        Settings(Again(), Sub(d)
                              shown = d.CheckLines.Checked
                              d.Close()
                          End Sub)
        Assert.False(shown)
        ' The tree root text typed in the dialog is also kept in f1_NameBezDB.
        Assert.Equal("Adressen", Grund.ASet.f1_NameBezDB)
    End Sub

    <Fact>
    Public Sub DialogShowsTheBirthdayOptionAlsoWithCalendarView()
        Dim f = WithRecords("Anna Muster")
        ' Both flags are set before the dialog opens, so its birthday checkbox must show the
        ' stored value even while calendar view is on.
        Grund.ASet.f7_CalView = True : Grund.ASet.f7_chkGeburt = True
        Dim shown As Boolean
        Settings(f, Sub(d)
                        shown = d.CheckGeburt.Checked
                        d.Close()
                    End Sub)
        Assert.True(shown)
    End Sub

    <Fact>
    Public Sub DialogKeepsTheSelectedRecordOfANewDatabase()
        Dim f = WithRecords("Anna Muster")
        ' OK is pressed twice, once with lines off and once with lines on, so both settings are
        ' applied in turn to the same new database.
        For Each lines In {False, True}
            Settings(f, Sub(d)
                            d.CheckLines.Checked = lines
                            Invoke(d, "But_OK_Click", d, EventArgs.Empty)
                        End Sub)
        Next
        ' The ?. operator turns a missing selection into Nothing, so the check fails on the assert
        ' instead of throwing.
        Assert.Equal("Anna Muster", UI(Function() f.TreeView1.SelectedNode?.Text))
    End Sub

    <Fact>
    Public Sub ExportedSettingsFileIsTakenBackByImport()
        Dim f = WithRecords("Anna Muster")
        Dim adat = Path.Combine(Home, "meine.adat")
        ' A file left over from an earlier run is deleted so that only this export can satisfy the
        ' import.
        If File.Exists(adat) Then File.Delete(adat)
        Grund.ASet.f7_GebTage = 21
        ImportExportTests.AnswerFile(f.SaveDialog, adat)
        UI(Sub() Invoke(f, "Menu_NormetoSetSave_Click", f, EventArgs.Empty))
        ' The live value is changed after the export, so reading 21 later can only come from the
        ' imported file.
        Grund.ASet.f7_GebTage = 7
        ImportExportTests.AnswerFile(f.OpenDialog, adat)
        ' The reply to the message box is given before the menu call opens it.
        AnswerMsg(Grund.OK)
        UI(Sub() Invoke(f, "Menu_NormetoSetOpen_Click", f, EventArgs.Empty))
        Again()
        Assert.Equal(21, Grund.ASet.f7_GebTage)
    End Sub

    <Fact>
    Public Sub ResetBringsBackTheDefaults()
        Dim f = WithRecords("Anna Muster")
        Grund.ASet.f7_GebTage = 21
        ' Two replies are given in order: JA confirms the reset, then OK acknowledges it.
        AnswerMsg(Grund.JA)
        AnswerMsg(Grund.OK)
        UI(Sub() Invoke(f, "Menu_NormetoRefresh_Click", f, EventArgs.Empty))
        Again()
        Assert.Equal(7, Grund.ASet.f7_GebTage)
        ' The reset brings back default settings but keeps the records, so the record made above
        ' is still at index 1.
        Assert.Equal("Anna Muster", Grund.DATA(1).BEZ)
    End Sub

    <Fact>
    Public Sub StoredVcardTypeOutOfRangeIsTakenAsTheNearestOne()
        Dim f = WithRecords()
        Dim file = Path.Combine(Home, "vcf.adat")
        ' Five is stored on purpose, and reading the file back turns it into 2.
        Grund.ASet.f4_VcfArt = 5
        UI(Sub()
               Invoke(f, "Setting_SaveAsByte", file, "")
               Invoke(f, "Setting_OpenAsByte", file, False)
           End Sub)
        Assert.Equal(2, Grund.ASet.f4_VcfArt)
    End Sub

    <Fact>
    Public Sub DialogOpensAgainAfterThePasswordIsCleared()
        Dim f = WithRecords("Anna Muster")
        UI(Sub()
               Grund.DataPassPP = Grund.StringToSecure(Pass)
               Grund.SecurePP = Grund.StringToSecure(Pass)
           End Sub)
        Settings(f, Sub(d)
                        ' Both password fields are emptied before Save_Passwort, so saving clears
                        ' the password held from Pass.
                        d.Text70.Text = "" : d.Text71.Text = ""
                        Invoke(d, "Save_Passwort")
                        d.Close()
                    End Sub)
        ' This starts as Nothing so that the assert fails if the second dialog never runs.
        Dim shown As String = Nothing
        Settings(f, Sub(d)
                        shown = d.Text70.Text & "|" & d.LabSaveLevel.Text
                        d.Close()
                    End Sub)
        ' No password is left, so the page shows level 5 (standard encryption).
        Assert.Equal("|5", shown)
    End Sub
End Class
