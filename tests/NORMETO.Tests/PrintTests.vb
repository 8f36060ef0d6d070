' Print jobs of the main window, printed through the CUPS PDF printer "PDF" that .ci/run sets up
' (its pages land in /var/spool/cups-pdf/out).
Public Class PrintTests
    ''' <summary>
    ''' Output folder of the PDF printer. Printed compares its file list before and after a job to
    ''' find the one new PDF.
    ''' </summary>
    Private Const OutDir As String = "/var/spool/cups-pdf/out"

    ''' <summary>Runs job, clicks Drucken in the preview and gives the text of the printed pages.</summary>
    Private Shared Function Printed(f As NORMETO.Form1, job As Action) As String
        ' Snapshot of the files already there, so a PDF left by an earlier test is not taken for
        ' this job's output. A missing folder counts as empty.
        Dim before = If(Directory.Exists(OutDir), Directory.GetFiles(OutDir), {})
        UI(job)
        ' The job must open the preview panel. Without it there is nothing to click, and the test
        ' fails here instead of waiting out the timeout.
        Assert.True(UI(Function() f.PanelPrint.Visible), "Die Druckvorschau fehlt.")
        UI(Sub() f.ToolPrint_OK.PerformClick())
        ' Polls every 200 ms for up to 30 seconds. If no new non-empty PDF appears in that time, a
        ' TimeoutException naming the folder ends the test.
        Dim until = Now.AddSeconds(30)
        Do While Now < until
            Dim pdf = If(Directory.Exists(OutDir), Directory.GetFiles(OutDir).Except(before).FirstOrDefault(), Nothing)
            ' A zero-length file may still be being written, so it is skipped. Once a non-empty
            ' one appears, a further 500 ms passes before it is read.
            If pdf IsNot Nothing AndAlso New FileInfo(pdf).Length > 0 Then
                Threading.Thread.Sleep(500)
                ' pdftotext with "-" as its output writes the text to standard output, which is
                ' read to the end and returned. The path is quoted so that spaces in it survive.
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
        ' Sends print output to the PDF printer prepared for the tests.
        UI(Sub() NORMETO.Grund.ASet.f1_Printer = "PDF")
        Dim text = Printed(f, Sub()
                                  ' Makes the record with first name Max the current one, so the
                                  ' single-record print covers Max and not the other record.
                                  NORMETO.Grund.DataIndex = Array.FindIndex(NORMETO.Grund.DATA, Function(d) d.Vorname = "Max")
                                  f.BMenu_Print.PerformClick()
                              End Sub)
        Assert.Contains("Muster - Max", text)
        Assert.DoesNotContain("Jürgen", text)
        Assert.False(UI(Function() f.PanelPrint.Visible))
    End Sub

    <Fact>
    Public Sub SearchHitsArePrintedFromForm99()
        Dim f = ImportExportTests.WithTwoRecords()
        UI(Sub() NORMETO.Grund.ASet.f1_Printer = "PDF")
        Dim text = Printed(f, Sub()
                                  ' Opens Form99 through the internal handler. The search then
                                  ' covers the database, every checked field of the list and the
                                  ' text Muster, and its hits are printed.
                                  Invoke(f, "Intern_Replace")
                                  Dim s = NORMETO.My.MyProject.Forms.Form99
                                  s.CheckDB.Checked = True
                                  For Each it As ListViewItem In s.ListFeld.Items : it.Checked = True : Next
                                  s.ComboS.Text = "Muster"
                                  s.ButS.PerformClick()
                                  s.ToolS_Print.PerformClick()
                              End Sub)
        ' Form99 is closed after the job so that it does not stay open for later tests.
        UI(Sub() NORMETO.My.MyProject.Forms.Form99.Close())
        Assert.Contains("Muster - Max", text)
        Assert.DoesNotContain("Jürgen", text)
    End Sub

    ''' <summary>
    ''' Queues an answer for the next Form26: act changes it first, then OK is clicked. Without act
    ''' the dialog is confirmed as it opens.
    ''' </summary>
    Private Shared Sub AnswerForm26(Optional act As Action(Of NORMETO.Form26) = Nothing)
        Answer(Of NORMETO.Form26)(Sub(d)
                                      act?.Invoke(d)
                                      d.But_OK.PerformClick()
                                  End Sub)
    End Sub

    <Fact>
    Public Sub SelectionFromForm4IsPrinted()
        Dim f = ImportExportTests.WithTwoRecords()
        UI(Sub() NORMETO.Grund.ASet.f1_Printer = "PDF")
        ' The Form4 answer unchecks the first list entry before confirming, so only Max is
        ' selected. Form26 is then confirmed unchanged.
        ImportExportTests.AnswerForm4(Sub(d)
                                          d.ListData.Items(0).Checked = False
                                          d.But_SET.PerformClick()
                                      End Sub)
        AnswerForm26()
        Dim text = Printed(f, Sub() f.Menu_Print.PerformClick())
        Assert.Contains("Muster - Max", text)
        Assert.DoesNotContain("Jürgen", text)
    End Sub

    <Fact>
    Public Sub ThreeRecordsArePrintedWithAWatermark()
        Dim f = ImportExportTests.WithTwoRecords()
        ' A third record brings the count to three, and the Form26 answer sets a watermark text
        ' before printing.
        NewRec(f, "Dritte")
        UI(Sub() NORMETO.Grund.ASet.f1_Printer = "PDF")
        ImportExportTests.AnswerForm4(Sub(d) d.But_SET.PerformClick())
        AnswerForm26(Sub(d) d.TextWater.Text = "Entwurf")
        Assert.Contains("Dritte", Printed(f, Sub() f.Menu_Print.PerformClick()))
    End Sub

    <Fact>
    Public Sub GroupListIsPrinted()
        Dim f = ImportExportTests.WithTwoRecords()
        UI(Sub() NORMETO.Grund.ASet.f1_Printer = "PDF")
        AnswerForm26()
        Dim text = Printed(f, Sub()
                                  ' The first child of the root is a group holding both records,
                                  ' so the group list prints both names.
                                  f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                                  f.SymbolGrpPrint.PerformClick()
                              End Sub)
        Assert.Contains("Muster - Max", text)
        Assert.Contains("Beispiel - Jürgen", text)
    End Sub

    <Fact>
    Public Sub PreviewSettingsFromForm26AreApplied()
        Dim f = ImportExportTests.WithTwoRecords()
        UI(Sub()
               NORMETO.Grund.ASet.f1_Printer = "PDF"
               ' The date is switched on in the settings, then unchecked in Form26, which opens
               ' from the preview toolbar. The printout must then lack today's date.
               NORMETO.Grund.ASet.f26_Date = True
           End Sub)
        AnswerForm26(Sub(d) d.Chk_Date.Checked = False)
        Dim text = Printed(f, Sub()
                                  NORMETO.Grund.DataIndex = 1
                                  f.BMenu_Print.PerformClick()
                                  f.ToolPrint_Settings.PerformClick()
                              End Sub)
        Assert.Contains("Beispiel - Jürgen", text)
        Assert.DoesNotContain(Now.ToString("dd.MM.yyyy"), text)
    End Sub
End Class
