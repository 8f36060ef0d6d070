Imports NORMETO
Imports NORMETO.Grund

' Finding records: quick search, letters, tag filter, history, favourites and search and replace.
Public Class FindTests
    ''' <summary>
    ''' Anna and Bernd get different Text66 values, which the tag filter and the field search below
    ''' look for; Berta gets none, so a Text66 match never includes her.
    ''' </summary>
    Private Shared Function ThreeRecords() As Form1
        Dim m = Start()
        NewRec(m, "Anna", Sub(f) f.Text66.Text = "Sport")
        NewRec(m, "Bernd", Sub(f) f.Text66.Text = "Musik")
        NewRec(m, "Berta")
        Return m
    End Function

    <Fact>
    Public Sub QuickSearchAndLetterButtonListMatchingRecords()
        Dim m = ThreeRecords()
        UI(Sub()
               ' "ert" occurs in Berta but not in Bernd or Anna, so exactly one item is expected.
               m.KurzFind.Text = "ert"
               ' The private key handler is called by reflection with Enter (character 13) to run
               ' the quick search, as if the user had pressed Enter in the box.
               Invoke(m, "KurzFind_KeyPress", m.KurzFind, New KeyPressEventArgs(ChrW(13)))
           End Sub)
        Assert.Equal({"Berta"}, UI(Function() m.ListKurz.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()))
        ' The button is matched by its "B" text and by a name starting with "Kurz", which
        ' separates the letter buttons from other items in that strip. The letter lists Bernd and
        ' Berta but not Anna.
        Dim b = UI(Function() m.Kurz.Items.Cast(Of ToolStripItem).First(Function(i) i.Text = "B" AndAlso i.Name.StartsWith("Kurz")))
        UI(Sub() b.PerformClick())
        Assert.Equal({"Bernd", "Berta"}, UI(Function() m.ListKurz.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()))
        ' Item 1 is Berta, the second name in the list. Selecting it must also select her node in
        ' the main tree.
        UI(Sub() m.ListKurz.Items(1).Selected = True)
        Assert.Equal("Berta", UI(Function() m.TreeView1.SelectedNode.Text))
    End Sub

    <Fact>
    Public Sub TagFilterShowsTaggedRecordsAndIsReset()
        Dim m = ThreeRecords()
        PickGroup(m, "#Neu\")
        ' The answer is queued before the click. The click's UI job only returns once the harness
        ' timer has found the dialog and run this handler.
        Answer(Of Form12)(Sub(f)
                              f.ListViewTags.Items.Cast(Of ListViewItem).First(Function(i) i.Text = "Musik").Checked = True
                              f.But_SET.PerformClick()
                          End Sub)
        UI(Sub() m.ToolV_Tags.PerformClick())
        ' Only Bernd was given "Musik", so the filter should leave just him in the group list.
        Assert.Equal({"Bernd"}, UI(Function() m.ListGrpAll.Items.Cast(Of ListViewItem).Select(Function(i) i.Text).ToArray()))
        UI(Sub() m.ToolV_FilterDel.PerformClick())
        ' Removing the filter brings back all three records.
        Assert.Equal(3, UI(Function() m.ListGrpAll.Items.Count))
    End Sub

    <Fact>
    Public Sub HistoryEntryShowsTheRecord()
        Dim m = ThreeRecords()
        ' Berta was created last, so the second history entry is Bernd and the third is Anna.
        ' Clicking the third entry must make Anna the current record.
        Assert.Equal("Bernd", UI(Function() m.ContextZ02.Text))
        UI(Sub() m.ContextZ03.PerformClick())
        Assert.Equal("Anna", DATA(DataIndex).BEZ)
    End Sub

    <Fact>
    Public Sub FavouritesAreAddedShownAndReordered()
        Dim m = ThreeRecords()
        Pick(m, "Anna")
        UI(Sub() m.Menu_FavAddFile.PerformClick())
        Pick(m, "Bernd")
        UI(Sub() m.Menu_FavAddFile.PerformClick())
        ' Bernd was added last and holds the first slot, so Anna has moved to the second slot,
        ' which Menu_Fav2 opens.
        Assert.Equal("Bernd", ASet.f1_fav1)
        UI(Sub() m.Menu_Fav2.PerformClick())
        Assert.Equal("Anna", DATA(DataIndex).BEZ)
        ' In the favourites dialog, row 1 (Anna) is moved up and confirmed. The first slot and its
        ' menu text must then change to Anna.
        Answer(Of Form24)(Sub(f)
                              f.ListData.Items(1).Selected = True
                              f.But_Oben.PerformClick()
                              f.But_OK.PerformClick()
                          End Sub)
        UI(Sub() m.Menu_FavEdit.PerformClick())
        Assert.Equal("Anna", ASet.f1_fav1)
        Assert.Equal("Anna", UI(Function() m.Menu_Fav1.Text))
    End Sub

    ''' <summary>Opens Form99 and searches text in every field.</summary>
    Private Shared Function Search(m As Form1, text As String) As Form99
        ' Intern_Replace is private, so it is called by reflection. The search window it opens is
        ' then read as the program's default Form99 instance.
        UI(Sub() Invoke(m, "Intern_Replace"))
        Dim f = UI(Function() NORMETO.My.MyProject.Forms.Form99)
        UI(Sub()
               ' Ticking the database option and every field makes the search cover all record
               ' fields, not just the name.
               f.CheckDB.Checked = True
               For Each i As ListViewItem In f.ListFeld.Items
                   i.Checked = True
               Next
               f.ComboS.Text = text
               f.ButS.PerformClick()
           End Sub)
        Return f
    End Function

    <Fact>
    Public Sub SearchListsHitsAndJumpsToTheRecord()
        Dim m = ThreeRecords()
        Dim f = Search(m, "Musik")
        ' Only Bernd carries "Musik", so there is one hit. Selecting it must move the main tree to
        ' his record.
        Assert.Equal(1, UI(Function() f.ListE.Items.Count))
        UI(Sub() f.ListE.Items(0).Selected = True)
        Assert.Equal("Bernd", UI(Function() m.TreeView1.SelectedNode.Text))
        UI(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub SearchHitInABusinessEmailMarksThatEmail()
        Dim m = Start()
        ' This queued answer fills the next Form20 that becomes visible. The test relies on the
        ' business e-mail button in NewRec's callback opening that dialog.
        Answer(Of Form20)(Sub(f)
                              f.TextEdit.Text = "anna@alt.example"
                              f.But_Add.PerformClick()
                              f.But_OK.PerformClick()
                          End Sub)
        NewRec(m, "Anna", Sub(f) Invoke(f, "But_GMail_Click", Nothing, EventArgs.Empty))
        Dim f99 = Search(m, "anna@alt")
        UI(Sub() f99.ListE.Items(0).Selected = True)
        ' Jumping to an e-mail hit must select exactly the file-list item tagged gEANZ1 and
        ' nothing else.
        Assert.Equal({"gEANZ1"}, UI(Function() m.ListFile.SelectedItems.Cast(Of ListViewItem).Select(Function(i) CStr(i.Tag)).ToArray()))
        UI(Sub() f99.Close())
    End Sub

    <Fact>
    Public Sub PrintOfTheHitsPreviewsTheFoundRecords()
        Dim m = ThreeRecords()
        Dim f = Search(m, "Musik")
        UI(Sub() f.ToolS_Print.PerformClick())
        Assert.True(UI(Function() m.PanelPrint.Visible))
        ' DatAnz is a private field, read by name. It must be 1, the single record found for
        ' "Musik".
        Assert.Equal(1, CInt(Field(m, "DatAnz")))
        UI(Sub()
               ' The print preview is closed before the search window.
               m.Print_Close()
               f.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub ReplaceChangesTickedHitsOfBusinessPhonesAndWebsites()
        Dim m = Start()
        Answer(Of Form20)(Sub(f)
                              f.TextEdit.Text = "alt 99"
                              f.But_Add.PerformClick()
                              f.But_OK.PerformClick()
                          End Sub)
        Answer(Of Form20)(Sub(f)
                              f.TextEdit.Text = "www.alt.example"
                              f.But_Add.PerformClick()
                              f.But_OK.PerformClick()
                          End Sub)
        NewRec(m, "Anna", Sub(f)
                              f.Text40.Text = "alt GmbH"
                              Invoke(f, "But_GTelefon_Click", Nothing, EventArgs.Empty)
                              Invoke(f, "But_GWeb_Click", Nothing, EventArgs.Empty)
                          End Sub)
        Dim f99 = Search(m, "alt")
        ' "alt" is found in three places: the company name, the business phone and the business
        ' website.
        Assert.Equal(3, UI(Function() f99.ListE.Items.Count))
        ReplaceHits(f99, "neu")
        ' The lists are read from index 1, the first entry.
        Assert.Equal("neu 99", DATA(1).gGTelefon(1).Whois)
        Assert.Equal("www.neu.example", DATA(1).gGWEB(1).Whois)
        Assert.Equal("neu GmbH", DATA(1).gFirma)
    End Sub

    <Fact>
    Public Sub ReplaceLeavesTheUntickedSecondWebsite()
        Dim m = Start()
        ' Two websites are put straight into the combo box, and both contain "alt".
        NewRec(m, "Anna", Sub(f) f.ComboPWeb.Items.AddRange({"www.alt.example", "alt.example.org"}))
        Dim f99 = Search(m, "alt")
        ' Hit 1 is the second website. Unticking it must leave that website unchanged by the
        ' replace.
        UI(Sub() f99.ListE.Items(1).Checked = False)
        ReplaceHits(f99, "neu")
        Assert.Equal({"www.neu.example", "alt.example.org"}, {DATA(1).pPWeb(1).Whois, DATA(1).pPWeb(2).Whois})
    End Sub

    <Fact>
    Public Sub ReplaceButtonGoesOffWhenTheTextIsClearedOrNoHitTicked()
        Dim m = Start()
        NewRec(m, "Anna")
        ASet.f7_BackNO = False
        Dim f99 = Search(m, "Anna")
        ' The replace button is on only while there is replacement text and at least one ticked
        ' hit. Here "Anna" gives a single hit, so unticking it leaves none.
        UI(Sub() f99.ComboE.Text = "Berta")
        Assert.True(UI(Function() f99.ButE.Enabled))
        UI(Sub() f99.ComboE.Text = "")
        Assert.False(UI(Function() f99.ButE.Enabled))
        UI(Sub() f99.ComboE.Text = "Berta")
        UI(Sub() f99.ListE.Items(0).Checked = False)
        Assert.False(UI(Function() f99.ButE.Enabled))
        UI(Sub() f99.Close())
    End Sub

    ''' <summary>Replaces the ticked hits of f99 by text, with the backup a replace needs, and closes f99.</summary>
    Private Shared Sub ReplaceHits(f99 As Form99, text As String)
        ' A backup folder is created and set with a count of 2 for the replace. The queued OK
        ' answers the one message box the replace shows.
        Directory.CreateDirectory(Path.Combine(Home, "bkp"))
        ASet.f7_BackNO = False
        ASet.f7_BackupFolder = Path.Combine(Home, "bkp") & "/"
        ASet.f7_BackupAnz = 2
        AnswerMsg(OK)
        UI(Sub()
               f99.ComboE.Text = text
               f99.ButE.PerformClick()
               f99.Close()
           End Sub)
    End Sub

    <Fact>
    Public Sub SearchWindowDocksBesideTheMainWindow()
        Dim m = ThreeRecords()
        Dim f = Search(m, "Anna")
        UI(Sub()
               ' With Left 400 and Width 500, Right is 900. Docking puts the search window's left
               ' edge at 900 minus the border width (Width minus ClientSize.Width), so a 16-pixel
               ' border gives 884.
               m.Left = 400
               m.Width = 500
               f.ToolS_DockRight.PerformClick()
           End Sub)
        ' Form99Dock records the side: 2 for right, 1 for left.
        Assert.Equal(2, Form99Dock)
        Assert.Equal(UI(Function() m.Right - (m.Width - m.ClientSize.Width)), UI(Function() f.Left))
        UI(Sub() f.ToolS_DockLeft.PerformClick())
        Assert.Equal(1, Form99Dock)
        UI(Sub() f.Close())
    End Sub
End Class
