' Print jobs of the main window, printed through the CUPS PDF printer "PDF" that .ci/run sets up
' (its pages land in /var/spool/cups-pdf/out).
Public Class PrintTests
    Private Const OutDir As String = "/var/spool/cups-pdf/out"

    ''' <summary>Runs job, clicks Drucken in the preview and gives the text of the printed pages.</summary>
    Private Shared Function Printed(f As NORMETO.Form1, job As Action) As String
        Dim before = If(Directory.Exists(OutDir), Directory.GetFiles(OutDir), {})
        UI(job)
        Assert.True(UI(Function() f.PanelPrint.Visible), "Die Druckvorschau fehlt.")
        UI(Sub() f.ToolPrint_OK.PerformClick())
        Dim until = Now.AddSeconds(30)
        Do While Now < until
            Dim pdf = If(Directory.Exists(OutDir), Directory.GetFiles(OutDir).Except(before).FirstOrDefault(), Nothing)
            If pdf IsNot Nothing AndAlso New FileInfo(pdf).Length > 0 Then
                Threading.Thread.Sleep(500)
                Dim p = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Return p.StandardOutput.ReadToEnd()
            End If
            Threading.Thread.Sleep(200)
        Loop
        Throw New TimeoutException("Kein Ausdruck in " & OutDir)
    End Function

    <Fact>
    Public Sub OneRecordIsPrinted()
        Dim f = ImportExportTests.WithTwoRecords()
        UI(Sub() NORMETO.Grund.ASet.f1_Printer = "PDF")
        Dim text = Printed(f, Sub()
                                  NORMETO.Grund.DataIndex = Array.FindIndex(NORMETO.Grund.DATA, Function(d) d.Vorname = "Max")
                                  f.BMenu_Print.PerformClick()
                              End Sub)
        Assert.Contains("Muster - Max", text)
        Assert.DoesNotContain("Jürgen", text)
        Assert.False(UI(Function() f.PanelPrint.Visible))
    End Sub
End Class
