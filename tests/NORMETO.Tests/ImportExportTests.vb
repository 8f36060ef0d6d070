' Export and import jobs of the main window, run on small files made here.
Public Class ImportExportTests
    ''' <summary>
    ''' Every file these tests write lives under this one folder below Home. WithTwoRecords deletes
    ''' the whole folder, so exports left by an earlier test never reach a later one.
    ''' </summary>
    Private Shared ReadOnly Dir As String = Path.Combine(Home, "impexp")

    ''' <summary>
    ''' Creating an existing folder is allowed, so the folder is made on every call. A file with the
    ''' same name is overwritten. The full path is returned so the caller can pass it straight to an
    ''' import.
    ''' </summary>
    Friend Shared Function MakeFile(name As String, text As String) As String
        Directory.CreateDirectory(Dir)
        Dim p = Path.Combine(Dir, name)
        File.WriteAllText(p, text)
        Return p
    End Function

    ''' <summary>
    ''' The name has the form "Type.field". The part before the dot picks a type in
    ''' System.Windows.Forms, in the same assembly as CommonDialog. The part after the dot picks a
    ''' non-public instance field of that type. For example, "FileDialog.fileNameComboBox" gives the
    ''' field fileNameComboBox of System.Windows.Forms.FileDialog. A name without a dot makes the
    ''' index (1) throw. An unknown type makes GetType return Nothing, so GetField then throws.
    ''' </summary>
    Private Shared Function Flag(name As String) As Reflection.FieldInfo
        Return GetType(CommonDialog).Assembly.GetType("System.Windows.Forms." & name.Split("."c)(0)).GetField(name.Split("."c)(1), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
    End Function

    ''' <summary>The next showing of dlg (a file or folder dialog) gets target and OK.</summary>
    Friend Shared Sub AnswerFile(dlg As CommonDialog, target As String)
        ' ShowDialog blocks its caller, so the answer cannot follow the call. A Windows Forms
        ' timer ticks through the message loop of the thread that made it, so its ticks keep
        ' coming while the modal dialog pumps messages. The dialog is polled every 100 ms.
        Dim arm = Sub()
               Dim t As New Timer With {.Interval = 100}
               AddHandler t.Tick, Sub()
                                      ' Until the dialog's private form field holds a visible
                                      ' form, the dialog is not up yet. The tick returns and the
                                      ' timer tries again on its next tick.
                                      Dim fm = CType(Flag("CommonDialog.form").GetValue(dlg), Form)
                                      If fm Is Nothing OrElse Not fm.Visible Then Return
                                      ' The timer is stopped before answering, so each AnswerFile
                                      ' call answers exactly one showing. A second dialog needs a
                                      ' second call.
                                      t.Stop()
                                      If TypeOf dlg Is FileDialog Then
                                          ' A file dialog takes the path typed into its name box.
                                          ' Its open/save button then confirms it the same way a
                                          ' user's click would.
                                          CType(Flag("FileDialog.fileNameComboBox").GetValue(dlg), ComboBox).Text = target
                                          CType(Flag("FileDialog.openSaveButton").GetValue(dlg), Button).PerformClick()
                                      Else
                                          ' A folder dialog has no name box, so the path goes into
                                          ' the public SelectedPath before its OK button is
                                          ' clicked.
                                          CType(dlg, FolderBrowserDialog).SelectedPath = target
                                          CType(Flag("FolderBrowserDialog.okButton").GetValue(dlg), Button).PerformClick()
                                      End If
                                  End Sub
               t.Start()
           End Sub
        ' The timer must be created on the thread that shows the dialog. If the calling thread
        ' already has a WindowsFormsSynchronizationContext (LoginTests.Here sets one inside form
        ' callbacks), arm runs right here. Otherwise it is passed to UI.
        If TypeOf Threading.SynchronizationContext.Current Is WindowsFormsSynchronizationContext Then arm() Else UI(arm)
    End Sub

    ''' <summary>Form4 gets act once its list is filled (after the harness tick, so act may open dialogs).</summary>
    Friend Shared Sub AnswerForm4(act As Action(Of NORMETO.Form4))
        ' While Form4's field ListDataRun reads True, act is not run; AnswerForm4 is called again
        ' with the same act. Once the field is False, act is posted with BeginInvoke, so it runs
        ' after the current handler has returned.
        Answer(Of NORMETO.Form4)(Sub(d) If CBool(Field(d, "ListDataRun")) Then AnswerForm4(act) Else d.BeginInvoke(act, d))
    End Sub

    ''' <summary>Every message box answers value; the texts shown are collected.</summary>
    Friend Shared Function Messages(value As Integer) As List(Of String)
        ' The list is returned at once and filled later, as boxes appear. Callers read it only
        ' after the step that shows the boxes. An empty list therefore means no box appeared.
        Dim seen As New List(Of String)
        ' Five Form92 answers are registered, so up to five message boxes in the next step are
        ' answered. For each one, the shown text is recorded before the answer is set and the box
        ' is closed.
        For i = 1 To 5
            Answer(Of NORMETO.Form92)(Sub(d)
                                          seen.Add(NORMETO.Grund.MSG.Info)
                                          NORMETO.Grund.MSG.Answer = value
                                          d.Close()
                                      End Sub)
        Next
        Return seen
    End Function

    ''' <summary>
    ''' Fresh runs first. The next Form11 is answered by simply closing it, and Main then supplies
    ''' the main form that the tests drive.
    ''' </summary>
    Friend Shared Function Restart() As NORMETO.Form1
        Fresh()
        Answer(Of NORMETO.Form11)(Sub(d) d.Close())
        Return Main()
    End Function

    ''' <summary>A fresh program with two records, imported from a vCard file through Form4.</summary>
    Friend Shared Function WithTwoRecords() As NORMETO.Form1
        ' Restart comes before the folder is deleted. The folder is deleted with everything inside
        ' it, so each test starts without old exports.
        Dim f = Restart()
        If Directory.Exists(Dir) Then Directory.Delete(Dir, True)
        ' These are two vCard 3.0 cards. Only the first has a TEL line, so in Records the second
        ' card ends with an empty phone field.
        Dim vcf = MakeFile("zwei.vcf", "BEGIN:VCARD" & vbCrLf & "VERSION:3.0" & vbCrLf & "N:Muster;Max;;;" & vbCrLf &
                           "TEL;TYPE=HOME,VOICE:0301234" & vbCrLf & "END:VCARD" & vbCrLf &
                           "BEGIN:VCARD" & vbCrLf & "VERSION:3.0" & vbCrLf & "N:Beispiel;Jürgen;;;" & vbCrLf & "END:VCARD" & vbCrLf)
        ' Form4 is answered before VCard_ReadData is called, because the answer has to be
        ' registered before the dialog blocks the import.
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        UI(Sub() Invoke(f, "VCard_ReadData", vcf))
        Return f
    End Function

    ''' <summary>Name, given name and first phone of every record, in order.</summary>
    Friend Shared Function Records() As String
        ' Slot 0 of DATA is skipped; the records are DATA(1) through DATA(DataSumme). Each record
        ' becomes BEZ;Vorname;Nachname;first phone, and the records are joined with " | ". When
        ' pTANZ is 0, the phone part is empty, so such a record ends in ";". pPTelefon is read
        ' from index 1.
        Return String.Join(" | ", NORMETO.Grund.DATA.Skip(1).Take(NORMETO.Grund.DataSumme).Select(
            Function(d) d.BEZ & ";" & d.Vorname & ";" & d.Nachname & ";" & If(d.pTANZ > 0, d.pPTelefon(1).Whois, "")))
    End Function

    ''' <summary>
    ''' ExportAlrx_File writes only marked records, as PartExportIsNotTakenForAWholeDatabase shows
    ''' with a single mark. Marking records 1 through DataSumme makes it write all of them.
    ''' </summary>
    Private Shared Sub MarkAll()
        UI(Sub()
               For i = 1 To NORMETO.Grund.DataSumme : NORMETO.Grund.DATA(i).MARK = True : Next
           End Sub)
    End Sub

    ''' <summary>
    ''' The whole database goes through Intern_Export 1 and comes back through ImportAlrx after a
    ''' restart. It must come back unchanged, and exactly one question must be asked along the way.
    ''' </summary>
    <Fact>
    Public Sub AlrxExportComesBackUnchanged()
        Dim f = WithTwoRecords()
        Dim before = Records()
        Dim p = Path.Combine(Dir, "alle.alrx")
        ' Form4 and the save dialog are answered before Intern_Export runs, because both dialogs
        ' block that call.
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        AnswerFile(f.SaveDialog, p)
        UI(Sub() Invoke(f, "Intern_Export", 1))
        f = Restart()
        Dim asked = Messages(NORMETO.Grund.NEIN)
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        UI(Sub() Invoke(f, "ImportAlrx", p))
        Assert.Equal(before, Records())
        ' Single() fails if no box appeared or if more than one did. This pins the import to the
        ' one question about the complete database.
        Assert.Contains("komplette Datenbank", asked.Single())
    End Sub

    ''' <summary>
    ''' Only DATA(1) is marked, so the file holds a single record.
    ''' </summary>
    <Fact>
    Public Sub PartExportIsNotTakenForAWholeDatabase()
        Dim f = WithTwoRecords()
        Dim p = Path.Combine(Dir, "teil.alrx")
        UI(Sub()
               NORMETO.Grund.DATA(1).MARK = True
               Invoke(f, "ExportAlrx_File", p)
           End Sub)
        f = Restart()
        ' Every message box would be answered with JA, yet the asked list must stay empty. This
        ' shows that importing the part file raised no question at all.
        Dim asked = Messages(NORMETO.Grund.JA)
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        UI(Sub() Invoke(f, "ImportAlrx", p))
        ' The fresh program imports exactly the one exported record.
        Assert.Equal(1, NORMETO.Grund.DataSumme)
        Assert.Empty(asked)
    End Sub

    <Fact>
    Public Sub PasswordExportNeedsThePasswordAndTheNextExportNone()
        Dim f = WithTwoRecords()
        Dim before = Records()
        Dim p1 = Path.Combine(Dir, "pw.alrx"), p2 = Path.Combine(Dir, "ohne.alrx")
        ' But_Safe picks the password-protected export. Form61 then needs the same password in
        ' both boxes before its OK is clicked.
        AnswerForm4(Sub(d) d.But_Safe.PerformClick())
        Answer(Of NORMETO.Form61)(Sub(d)
                                      d.TextBox1.Text = "geheim123" : d.TextBox2.Text = "geheim123"
                                      d.But_OK.PerformClick()
                                  End Sub)
        AnswerFile(f.SaveDialog, p1)
        UI(Sub() Invoke(f, "Intern_Export", 1))
        MarkAll()
        ' The second export runs right after the protected one. It must succeed, and
        ' Database_Crypt_IsAESFile must report its file as not encrypted, so the password does not
        ' carry over to the next export.
        Assert.True(UI(Function() CBool(Invoke(f, "ExportAlrx_File", p2))))
        Assert.False(UI(Function() CBool(Invoke(f, "Database_Crypt_IsAESFile", 100, p2))))
        f = Restart()
        ' On import, Form60 asks for the password. The click is posted with BeginInvoke, so it
        ' runs after the handler has filled the text box and returned.
        Answer(Of NORMETO.Form60)(Sub(d)
                                      d.Textbox1.Text = "geheim123"
                                      d.BeginInvoke(Sub() d.But_SET.PerformClick())
                                  End Sub)
        ' Any question during the import is answered NEIN. Only the records read from the
        ' protected file are checked.
        Messages(NORMETO.Grund.NEIN)
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        UI(Sub() Invoke(f, "ImportAlrx", p1))
        Assert.Equal(before, Records())
    End Sub

    <Fact>
    Public Sub ImportKeepsThePasswordOfAProtectedDatabase()
        Dim f = WithTwoRecords()
        Dim p = Path.Combine(Dir, "alle.alrx"), db = ""
        MarkAll()
        UI(Sub()
               Invoke(f, "ExportAlrx_File", p)
               ' Between the export and the import, the running database is given AES-256 and the
               ' same passphrase in DataPassPP and SecurePP. The import then has to save into that
               ' protected database file.
               NORMETO.Grund.DATA(1).DAT = "1"
               NORMETO.Grund.ASet.f7_chkAES256 = True
               NORMETO.Grund.DataPassPP = NORMETO.Grund.StringToSecure("datenbank1")
               NORMETO.Grund.SecurePP = NORMETO.Grund.StringToSecure("datenbank1")
               db = NORMETO.Grund.DataFolder & NORMETO.Grund.DataFile
           End Sub)
        Messages(NORMETO.Grund.JA)
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        ' The write time is taken before the import. A different time afterwards proves the import
        ' rewrote the database file.
        Dim saved = File.GetLastWriteTimeUtc(db)
        UI(Sub() Invoke(f, "ImportAlrx", p))
        Assert.NotEqual(saved, File.GetLastWriteTimeUtc(db))
        ' Database_Crypt, called on the rewritten file with the passphrase "datenbank1", must
        ' succeed. So the saved file still opens with the password it had before the import.
        Assert.True(UI(Function() CBool(Invoke(f, "Database_Crypt", 0, "datenbank1", False, db, db & ".x"))))
    End Sub

    <Fact>
    Public Sub CsvExportComesBackThroughForm41()
        Dim f = WithTwoRecords()
        Dim before = Records()
        Dim p = Path.Combine(Dir, "alle.csv")
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        AnswerFile(f.SaveDialog, p)
        ' Intern_Export 2 writes a CSV file. After a restart, Intern_Import False reads it back
        ' through the open dialog and Form41, whose OK is posted once the form is up.
        UI(Sub() Invoke(f, "Intern_Export", 2))
        f = Restart()
        ' Boxes shown during the CSV import are answered OK.
        Messages(NORMETO.Grund.OK)
        Answer(Of NORMETO.Form41)(Sub(d) d.BeginInvoke(Sub() d.But_OK.PerformClick()))
        AnswerFile(f.OpenDialog, p)
        UI(Sub() Invoke(f, "Intern_Import", False))
        Assert.Equal(before, Records())
    End Sub

    <Fact>
    Public Sub VCardsOnePerRecordComeBackWithPhoto()
        Dim f = WithTwoRecords()
        Dim jpg As Byte()
        Using b As New Bitmap(4, 4), ms As New MemoryStream
            b.Save(ms, Imaging.ImageFormat.Jpeg) : jpg = ms.ToArray()
        End Using
        UI(Sub()
               ' Only DATA(1) is given a photo. Setting f4_VcfOne to False makes the export write
               ' one file per record into the folder picked in the folder dialog.
               NORMETO.Grund.DATA(1).FotoBytes = jpg
               NORMETO.Grund.ASet.f4_VcfOne = False
           End Sub)
        Dim before = Records()
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        AnswerFile(f.FolderDialog, Dir)
        ' In Form42, the encoding combo is set to index 1 and the photo box is checked. The export
        ' is then confirmed with the UTF-8 button.
        Answer(Of NORMETO.Form42)(Sub(d)
                                      d.ComboBox1.SelectedIndex = 1
                                      d.CheckFoto.Checked = True
                                      d.But_Utf8.PerformClick()
                                  End Sub)
        UI(Sub() Invoke(f, "Intern_Export", 6))
        f = Restart()
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        ' Only the file named after DATA(1) is imported. A file per record is named "BEZ.vcf", as
        ' this path shows.
        UI(Sub() Invoke(f, "VCard_ReadData", Path.Combine(Dir, "Beispiel - Jürgen.vcf")))
        ' Records joins records with " | ". Splitting at "|" leaves a trailing space on the first
        ' part, and Trim removes it, so the first record of before can be compared with the single
        ' imported one.
        Assert.Equal(before.Split("|"c)(0).Trim(), Records())
        Assert.NotNull(NORMETO.Grund.DATA(1).FotoBytes)
    End Sub

    <Fact>
    Public Sub VCardsAllInOneFileComeBack()
        Dim f = WithTwoRecords()
        Dim before = Records()
        Dim p = Path.Combine(Dir, "alle.vcf")
        ' CheckVcf_OneFile switches Form4 to a single file for all cards. That is why the save
        ' dialog, not the folder dialog, gets the path here.
        AnswerForm4(Sub(d)
                        d.CheckVcf_OneFile.Checked = True
                        d.But_SET.PerformClick()
                    End Sub)
        AnswerFile(f.SaveDialog, p)
        ' This time Form42 uses combo index 2 and the ANSI button. All cards, including the second
        ' card with its "ü", must still come back unchanged.
        Answer(Of NORMETO.Form42)(Sub(d)
                                      d.ComboBox1.SelectedIndex = 2
                                      d.But_Ansi.PerformClick()
                                  End Sub)
        UI(Sub() Invoke(f, "Intern_Export", 6))
        f = Restart()
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        UI(Sub() Invoke(f, "VCard_ReadData", p))
        Assert.Equal(before, Records())
    End Sub

    <Fact>
    Public Sub VCard21WithQuotedPrintableAndPhotoIsRead()
        Dim f = Restart()
        Dim jpg As String
        Using b As New Bitmap(4, 4), ms As New MemoryStream
            b.Save(ms, Imaging.ImageFormat.Jpeg) : jpg = Convert.ToBase64String(ms.ToArray())
        End Using
        ' This is a vCard 2.1 card. N and NOTE are quoted-printable UTF-8, and the base64 photo is
        ' followed by an empty line. The asserts below expect the decoded text.
        Dim p = MakeFile("alt.vcf", "BEGIN:VCARD" & vbCrLf & "VERSION:2.1" & vbCrLf &
                         "N;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:M=C3=BCller;Anna;;;" & vbCrLf &
                         "NOTE;CHARSET=UTF-8;ENCODING=QUOTED-PRINTABLE:Gr=C3=BC=C3=9Fe" & vbCrLf &
                         "PHOTO;JPEG;ENCODING=BASE64:" & jpg & vbCrLf & vbCrLf & "END:VCARD" & vbCrLf)
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        UI(Sub() Invoke(f, "VCard_ReadData", p))
        ' BEZ is built as "name - given name" from the N line. With no TEL line, the phone part is
        ' empty.
        Assert.Equal("Müller - Anna;Anna;Müller;", Records())
        Assert.Equal("Grüße", NORMETO.Grund.DATA(1).Bemerkung)
        Assert.NotNull(NORMETO.Grund.DATA(1).FotoBytes)
    End Sub

    ''' <summary>
    ''' RawFormat comes from the image data, not the file name, so a PNG saved under ".jpg" would
    ''' fail. Using closes the file again, so later steps can overwrite or delete it.
    ''' </summary>
    Private Shared Function Jpg(f As String) As Boolean
        Using img = Image.FromFile(f)
            Return img.RawFormat.Equals(Imaging.ImageFormat.Jpeg)
        End Using
    End Function

    <Fact>
    Public Sub PhotosOfTheSelectionAreSavedAsJpg()
        Dim f = WithTwoRecords()
        Dim png As Byte()
        Using b As New Bitmap(4, 4), ms As New MemoryStream
            ' PNG bytes are given to DATA(1). The export therefore has to convert them to JPEG
            ' rather than just copying them out.
            b.Save(ms, Imaging.ImageFormat.Png) : png = ms.ToArray()
        End Using
        UI(Sub() NORMETO.Grund.DATA(1).FotoBytes = png)
        Dim fotos = Directory.CreateDirectory(Path.Combine(Dir, "fotos")).FullName
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        AnswerFile(f.FolderDialog, fotos)
        ' Intern_Export 8 writes the photos into the folder from the folder dialog. Only DATA(1)
        ' has a photo, so exactly one file is expected, named after its BEZ.
        UI(Sub() Invoke(f, "Intern_Export", 8))
        Assert.True(Jpg(Path.Combine(fotos, "Beispiel - Jürgen.jpg")))
        Assert.Single(Directory.GetFiles(fotos))
        AnswerFile(f.SaveDialog, Path.Combine(Dir, "eins.jpg"))
        UI(Sub()
               ' DataIndex 1 makes DATA(1) the current record. The menu command then saves that
               ' record's photo through the save dialog, again as JPEG.
               NORMETO.Grund.DataIndex = 1
               f.BMenu_FotoSave.PerformClick()
           End Sub)
        Assert.True(Jpg(Path.Combine(Dir, "eins.jpg")))
    End Sub

    <Fact>
    Public Sub RecordSheetScreenshotIsSaved()
        Dim f = WithTwoRecords()
        AnswerFile(f.SaveDialog, Path.Combine(Dir, "blatt.jpg"))
        ' The record sheet screenshot goes to the path given to the save dialog and must be a real
        ' JPEG.
        UI(Sub() f.BMenu_Screenshot.PerformClick())
        Assert.True(Jpg(Path.Combine(Dir, "blatt.jpg")))
    End Sub

    <Fact>
    Public Sub CalendarIsExportedAsCsv()
        Dim f = WithTwoRecords()
        UI(Sub()
               ' TPAnz is set to 1 and TER is redimensioned so that index 1 exists. One
               ' appointment is set three days ahead, in the dd.MM.yyyy format that the CSV line
               ' must contain.
               NORMETO.Grund.TPAnz = 1
               ReDim NORMETO.Grund.TER(1)
               NORMETO.Grund.TER(1).Name = "Zahnarzt"
               NORMETO.Grund.TER(1).Datum = Now.AddDays(3).ToString("dd.MM.yyyy")
               NORMETO.Grund.TER(1).Time = "10:00"
           End Sub)
        Messages(NORMETO.Grund.NEIN)
        AnswerFile(f.SaveDialog, Path.Combine(Dir, "termine.csv"))
        UI(Sub() f.ContextC_ExportCSV.PerformClick())
        ' The expected line is the number, name, date and time, followed by two fields written as
        ' "Nein".
        Assert.Contains("1;Zahnarzt;" & Now.AddDays(3).ToString("dd.MM.yyyy") & ";10:00;Nein;Nein;", File.ReadAllText(Path.Combine(Dir, "termine.csv")))
    End Sub

    <Fact>
    Public Sub BirthdaysDueAreSavedFromForm5()
        Dim f = WithTwoRecords()
        ' The date is two days ahead with the year fixed at 1980. Birthday_ShowTime False then
        ' opens Form5 with this record among those due.
        Dim tag = Now.AddDays(2).ToString("dd.MM.1980")
        UI(Sub() NORMETO.Grund.DATA(1).Geburtstag = tag)
        Answer(Of NORMETO.Form5)(Sub(d)
                                     ' The save dialog is answered inside Form5's handler, before
                                     ' the posted click on But_SAVE opens it. The form is closed
                                     ' after saving so the call can return.
                                     AnswerFile(d.SaveDialog, Path.Combine(Dir, "geb.csv"))
                                     d.BeginInvoke(Sub()
                                                       d.But_SAVE.PerformClick()
                                                       d.Close()
                                                   End Sub)
                                 End Sub)
        UI(Sub() Invoke(f, "Birthday_ShowTime", False))
        Assert.Contains("Beispiel - Jürgen;Jürgen;Beispiel;" & tag & ";", File.ReadAllText(Path.Combine(Dir, "geb.csv")))
    End Sub

    <Fact>
    Public Sub BirthdayListIsSavedFromForm51()
        Dim f = WithTwoRecords()
        ' A fixed birthday is enough here. Intern_GebView shows Form51, whose context menu save
        ' writes the list through the save dialog.
        UI(Sub() NORMETO.Grund.DATA(1).Geburtstag = "03.04.1980")
        Answer(Of NORMETO.Form51)(Sub(d)
                                      AnswerFile(d.SaveDialog, Path.Combine(Dir, "liste.csv"))
                                      d.BeginInvoke(Sub()
                                                        d.ConM_Save.PerformClick()
                                                        d.Close()
                                                    End Sub)
                                  End Sub)
        UI(Sub() Invoke(f, "Intern_GebView"))
        Assert.Contains("Beispiel - Jürgen;Jürgen;Beispiel;03.04.1980;4;", File.ReadAllText(Path.Combine(Dir, "liste.csv")))
    End Sub

    <Fact>
    Public Sub VCardNoteAndBusinessStreetStayWithTheirCard()
        Dim f = Restart()
        ' Only the first card has a work ADR and a NOTE. The asserts check that the note stays
        ' with its card and that the street does not spill into the following card.
        Dim p = MakeFile("notiz.vcf", "BEGIN:VCARD" & vbCrLf & "VERSION:3.0" & vbCrLf & "N:Muster;Max;;;" & vbCrLf &
                         "ADR;TYPE=WORK:;;Hauptstr. 1;Berlin;;10115;" & vbCrLf & "NOTE:Kunde seit 2010" & vbCrLf & "END:VCARD" & vbCrLf &
                         "BEGIN:VCARD" & vbCrLf & "VERSION:3.0" & vbCrLf & "N:Beispiel;Jürgen;;;" & vbCrLf & "END:VCARD" & vbCrLf)
        AnswerForm4(Sub(d) d.But_SET.PerformClick())
        UI(Sub() Invoke(f, "VCard_ReadData", p))
        ' The records are looked up by Nachname rather than by position, so the check holds
        ' whatever order the import stores them in.
        Dim recs = NORMETO.Grund.DATA.Skip(1).Take(NORMETO.Grund.DataSumme)
        Assert.Equal("Kunde seit 2010", recs.Single(Function(d) d.Nachname = "Muster").Bemerkung)
        Assert.Equal("", recs.Single(Function(d) d.Nachname = "Beispiel").gStrasseNr)
    End Sub

    <Fact>
    Public Sub VCardPhotoLinesAreFoldedWithALeadingSpace()
        Dim f = WithTwoRecords()
        Dim jpg As Byte()
        Using b As New Bitmap(4, 4), ms As New MemoryStream
            b.Save(ms, Imaging.ImageFormat.Jpeg) : jpg = ms.ToArray()
        End Using
        Dim p = Path.Combine(Dir, "foto.vcf")
        UI(Sub()
               NORMETO.Grund.DATA(1).FotoBytes = jpg
               ' f4_VcfFoto is switched on so that VCard_WriteFile writes the photo of DATA(1)
               ' into the card.
               NORMETO.Grund.ASet.f4_VcfFoto = True
               Invoke(f, "VCard_WriteFile", p, 1)
           End Sub)
        ' The lines from the one after the PHOTO line up to the first empty line are its
        ' continuation lines. Each of them must begin with a space, and there must be at least
        ' one.
        Dim folded = File.ReadAllLines(p).SkipWhile(Function(l) Not l.StartsWith("PHOTO")).Skip(1).TakeWhile(Function(l) l <> "").ToList()
        Assert.NotEmpty(folded)
        Assert.All(folded, Sub(l) Assert.StartsWith(" ", l))
    End Sub
End Class
