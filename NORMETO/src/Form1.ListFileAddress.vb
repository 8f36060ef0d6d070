' Fills the detail view for the record at index ID of DATA. It builds a multi-line address text,
' sizes its text box and can shrink the font to fit. It also appends ListView rows for a matching
' Safe entry's login fields and for the record's links, folder and tags. ListFile_Load_Adress
' calls ListFile_Load_AdressFontSize only when isFullStart is True, and the LoadFontSize flag
' stops a fit from starting while another is running. Rows are appended with AddRange, so their
' order in ListFile follows the order the methods are called. Each row carries Tag strings that
' mark its kind and source.
Imports NORMETO.Grund

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Private Const LOGPIXELSY As Integer = 90

    ''' <summary>
    ''' Builds the address from DATA(ID) and leaves out every empty field. For example, Anrede "Herr
    ''' Dr.", Vorname "A", Nachname "B", StrasseNr "S", PLZ_Wohnort "P" and Wohnort "W" give the
    ''' lines "Herr", "Dr. A B", "S" and "P W". The box is hidden while it changes and is shown
    ''' again only on a full start.
    ''' </summary>
    Private Sub ListFile_Load_Adress(ByVal ID As Integer)
        ' Any runtime error, such as an ID outside DATA, skips the failing statement and carries
        ' on, so TextAdress can be left hidden or only partly filled.
        On Error Resume Next

        Dim AnredeTitle As String
        Dim Filepart As String
        Dim HG As Integer ' HG zwischen Text und Animation
        Dim RP As Integer ' Rechter Rand
        Dim LR As Integer ' Linker Rand
        TextAdress.Visible = False


        '********************************************************************************************
        '*************************** Adresse Text erzeugen ******************************************

        If DATA(ID).Anrede <> "" Then
            ' Titles that start with Herr or Frau put the salutation on its own line and keep the
            ' academic part on the name line. Titles without a salutation stay on the name line.
            ' Any unknown Anrede becomes a line of its own. The trailing space separates the title
            ' from the name.
            Select Case DATA(ID).Anrede

                Case "Dr."
                    AnredeTitle = "Dr. "
                Case "Frau Dr."
                    AnredeTitle = "Frau" & vbNewLine _
                                & "Dr. "
                Case "Herr Dr."
                    AnredeTitle = "Herr" & vbNewLine _
                                & "Dr. "
                Case "Frau Dr. med."
                    AnredeTitle = "Frau" & vbNewLine _
                                & "Dr. med. "
                Case "Herr Dr. med."
                    AnredeTitle = "Herr" & vbNewLine _
                                & "Dr. med. "
                Case "Prof."
                    AnredeTitle = "Prof. "
                Case "Prof. Dr."
                    AnredeTitle = "Prof. Dr. "
                Case "Herr Prof."
                    AnredeTitle = "Herr" & vbNewLine _
                                & "Prof. "
                Case "Herr Prof. Dr."
                    AnredeTitle = "Herr" & vbNewLine _
                                & "Prof. Dr. "
                Case "Frau Prof."
                    AnredeTitle = "Frau" & vbNewLine _
                                & "Prof. "
                Case "Frau Prof. Dr."
                    AnredeTitle = "Frau" & vbNewLine _
                                & "Prof. Dr. "
                Case Else
                    AnredeTitle = DATA(ID).Anrede & vbNewLine
            End Select
            ' With no Vorname, no leading space goes before Nachname.
            If DATA(ID).Vorname <> "" Then
                Filepart = AnredeTitle & DATA(ID).Vorname & " " & DATA(ID).Nachname
            Else
                Filepart = AnredeTitle & DATA(ID).Nachname
            End If
        Else
            ' Without an Anrede, the name line is just the first name and surname, or the surname
            ' alone.
            If DATA(ID).Vorname <> "" Then
                Filepart = DATA(ID).Vorname & " " & DATA(ID).Nachname
            Else
                Filepart = DATA(ID).Nachname
            End If
        End If

        ' Each optional field that is present adds one new line below the name.
        If DATA(ID).Ortsteil <> "" Then
            Filepart = Filepart & vbNewLine & DATA(ID).Ortsteil
        End If
        If DATA(ID).StrasseNr <> "" Then
            Filepart = Filepart & vbNewLine & DATA(ID).StrasseNr
        End If
        ' Postcode and town share a line only when both are present. If only one is set, it gets
        ' its own line, and if neither is set, no line is added.
        If DATA(ID).PLZ_Wohnort <> "" And DATA(ID).Wohnort <> "" Then
            Filepart = Filepart & vbNewLine & DATA(ID).PLZ_Wohnort _
                               & " " & DATA(ID).Wohnort
        Else
            If DATA(ID).PLZ_Wohnort <> "" Then
                Filepart = Filepart & vbNewLine & DATA(ID).PLZ_Wohnort
            End If
            If DATA(ID).Wohnort <> "" Then
                Filepart = Filepart & vbNewLine & DATA(ID).Wohnort
            End If
        End If
        ' Region, if set, is always the last line.
        If DATA(ID).Region <> "" Then
            Filepart = Filepart & vbNewLine & DATA(ID).Region
        End If

        TextAdress.Text = Filepart
        '********************************************************************************************

        If ASet.f7_chkGS And DATA(ID).Geschlecht <> "" Then
            ' Keeps room on the right for GSP plus a 10 px gap, but only when the gender option is
            ' on and the record has a Geschlecht value.
            RP = GSP.Width + 10
        Else
            RP = 0
        End If
        If DATA(ID).FotoBytes IsNot Nothing Then
            ' Keeps room for the photo plus 6 px whenever photo bytes exist, whatever their
            ' content.
            HG = FotoBox.Width + 6
        Else
            HG = 0
        End If
        If ASet.f7_chkStatus Then
            ' Keeps room for the status picture when the status option is enabled.
            LR = PictureSTA.Width
        Else
            LR = 0
        End If

        ' The usable width is the panel width minus the box's left offset and the three reserved
        ' widths. For example, a 600 panel, Left 10, GSP 30 (RP 40), photo 100 (HG 106) and no
        ' status give 444.
        Dim AnsetzenBreite As Integer = Split2.Panel1.Width - TextAdress.Left - RP - HG - LR
        TextAdress.Width = AnsetzenBreite
        ' Fixed height; the font fit measures text against this value and the computed width.
        TextAdress.Height = 196

        TextAdress.Refresh()

        ' Without a full start the font is not fitted and the box stays hidden.
        If isFullStart = True Then
            ListFile_Load_AdressFontSize()
            TextAdress.Visible = True
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Picks the font for TextAdress. With text adaptation on, it uses the largest Segoe UI size
    ''' from 24 pt down to 6 pt at which the text fits. Otherwise it uses a 16 pt bold font.
    ''' </summary>
    Private Sub ListFile_Load_AdressFontSize()
        '********************************************************************************************
        '***************Adresse Text Font und Fonsize erzeugen**************************************
        On Error Resume Next
        ' Used whenever adaptation is off or the address text is empty.
        Dim origFont As New Drawing.Font("Segoe UI", 16, FontStyle.Bold)


        If ASet.f1_TextAdapt = True Then
            ' The flag is set for the duration of the fit and cleared at the end, so a call made
            ' while fitting is already running does nothing.
            If LoadFontSize = False Then
                LoadFontSize = True


                If TextAdress.Text <> "" Then
                    Dim padding As Integer = 4
                    Dim bestFontSize As Single = 0

                    ' The small bitmap only provides a Graphics object for MeasureString; its size
                    ' has no effect on the results.
                    Dim testbitmap As New Bitmap(10, 10)
                    ' Steps down by 0.1 pt, about 181 tries at most, and stops at the first size
                    ' that fits. For example, if the text at 24 pt measures 300 wide in a 250 wide
                    ' box, it keeps shrinking until width plus 4 and height plus 4 are both below
                    ' the box size.
                    Dim x1 As Single = 24
                    Do
                        Dim testFont As New Drawing.Font("Segoe UI", x1, FontStyle.Regular)
                        Dim height As Integer
                        Dim width As Integer
                        Using g As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(testbitmap)
                            height = CInt(g.MeasureString(TextAdress.Text, testFont).Height) + padding
                            width = CInt(g.MeasureString(TextAdress.Text, testFont).Width) + padding
                        End Using
                        ' The check is strict, so text plus padding that exactly equals the box
                        ' size is still rejected.
                        If height < TextAdress.Height AndAlso width < TextAdress.Width Then
                            TextAdress.Font = testFont
                            bestFontSize = x1
                            Exit Do
                        End If
                        ' Rejected test fonts are disposed; the accepted one stays in use as
                        ' TextAdress.Font.
                        testFont.Dispose()
                        x1 -= 0.1F
                    Loop While x1 >= 6
                    ' A size of 0 means nothing fit down to 6 pt, so 6 pt regular is used even
                    ' though the text then overflows.
                    If bestFontSize = 0 Then
                        Debug.Print(" |XC- " & bestFontSize)
                        Dim x3 As New Font("Segoe UI", 6, FontStyle.Regular)
                        TextAdress.Visible = True
                        TextAdress.Font = x3
                    Else
                        TextAdress.Visible = True
                    End If
                    testbitmap.Dispose()
                Else
                    TextAdress.Font = origFont
                    TextAdress.Visible = True
                End If


                ' Clears the guard so the next call can fit again.
                LoadFontSize = False
            End If
        Else
            TextAdress.Font = origFont
            TextAdress.Visible = True
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Adds a "Login" block to ListFile for the Safe entry linked to the record. It runs only when
    ''' the list is not write-protected and at least one of SecurePP or the SafeAll setting is
    ''' active.
    ''' </summary>
    Private Sub ListFile_Load_Safe(ByVal ID As Integer)
        '********************************************************************************************
        '******************** MergeLister Safe erstellen ********************************************
        On Error Resume Next
        ' Counts how many of the two enabling conditions hold; any count above 0 is enough.
        Dim SafeAnz As Integer
        If SecurePP IsNot Nothing Then
            SafeAnz += 1
        End If
        If ASet.f7_SafeAll = True Then
            SafeAnz += 1
        End If

        Dim i As Integer
        Dim SafeColor As Integer
        Dim PosS As Integer

        If Schreibschutz = False And SafeAnz > 0 Then
            If sAnz > 0 Then
                ' Safe is searched from 1 to sAnz for the first entry whose sLnk equals the
                ' record's BEZ. If none matches, PosS stays 0 and nothing is added.
                For i = 1 To sAnz
                    If Safe(i).sLnk = DATA(ID).BEZ Then
                        PosS = i
                        Exit For
                    End If
                Next
                If PosS > 0 Then
                    ' The block appears only when the entry has a title or a category.
                    If Safe(PosS).sSort <> "" Or Safe(PosS).sCat <> "" Then
                        ' Image slot 10 is replaced before the header uses index 10 (light) or 11
                        ' (dark).
                        RegisterImages.Images(10) = My.Resources.rgb_012

                        If ASet.f1_DarkMode = True Then
                            SafeColor = 11
                        Else
                            SafeColor = 10
                        End If


                        ' Header row. Because UseItemStyleForSubItems is False, each subitem keeps
                        ' its own colours, so all three cells are painted separately.
                        Dim itmA As New ListViewItem(New String() {"Login:", "", ""}, SafeColor) With {
                      .UseItemStyleForSubItems = False}
                        If ASet.f7_chkColorReg = True Then
                            If ASet.f1_DarkMode = True Then
                                itmA.SubItems(0).BackColor = Color.FromArgb(90, 90, 90)
                                itmA.SubItems(1).BackColor = Color.FromArgb(90, 90, 90)
                                itmA.SubItems(2).BackColor = Color.FromArgb(90, 90, 90)
                            Else
                                itmA.SubItems(0).BackColor = Color.WhiteSmoke
                                itmA.SubItems(1).BackColor = Color.WhiteSmoke
                                itmA.SubItems(2).BackColor = Color.WhiteSmoke
                            End If
                        Else
                            itmA.SubItems(0).BackColor = ListFile.BackColor
                            itmA.SubItems(1).BackColor = ListFile.BackColor
                            itmA.SubItems(2).BackColor = ListFile.BackColor
                        End If
                        itmA.SubItems(0).ForeColor = ASet.f7_Color2
                        itmA.SubItems(1).ForeColor = ASet.f7_Color2
                        itmA.SubItems(2).ForeColor = ASet.f7_Color2
                        ' Every login row is tagged "#_#L" plus the Safe KEY, and subitem 1's Tag
                        ' names the field (STitle, SUser, SPass, SUrl, SCat); the header also uses
                        ' STitle.
                        itmA.Tag = "#_#L" & Safe(PosS).KEY
                        itmA.SubItems(1).Tag = "STitle"
                        ListFile.Items.AddRange(New ListViewItem() {itmA})


                        ' The title row is always added, even with an empty sSort, as long as the
                        ' category made the block appear.
                        Dim itmA1 As New ListViewItem(New String() {"Login", "Titel:", Safe(PosS).sSort}, 0) With {
                            .UseItemStyleForSubItems = False}
                        itmA1.SubItems(0).ForeColor = ASet.f7_Color0
                        itmA1.SubItems(1).ForeColor = ASet.f7_Color4
                        itmA1.SubItems(2).ForeColor = ASet.f7_Color5
                        itmA1.Tag = "#_#L" & Safe(PosS).KEY
                        itmA1.SubItems(1).Tag = "STitle"
                        ListFile.Items.AddRange(New ListViewItem() {itmA1})

                        If Safe(PosS).SUser <> "" Then
                            Dim itmA0 As New ListViewItem(New String() {"Login", "Nutzer/E-Mail:", Safe(PosS).SUser}, 0) With {
                                .UseItemStyleForSubItems = False}
                            itmA0.SubItems(0).ForeColor = ASet.f7_Color0
                            itmA0.SubItems(1).ForeColor = ASet.f7_Color4
                            itmA0.SubItems(2).ForeColor = ASet.f7_Color5
                            itmA0.Tag = "#_#L" & Safe(PosS).KEY
                            itmA0.SubItems(1).Tag = "SUser"
                            ListFile.Items.AddRange(New ListViewItem() {itmA0})
                        End If


                        ' SecureToString is used here only to test that a password exists. The row
                        ' always shows the same fixed run of asterisks, so the real length is not
                        ' shown.
                        If SecureToString(Safe(PosS).sPass, 0) <> "" Then
                            Dim itmA2 As New ListViewItem(New String() {"Login", "Passwort:", "*****************"}, 0) With {
                          .UseItemStyleForSubItems = False}
                            itmA2.SubItems(0).ForeColor = ASet.f7_Color0
                            itmA2.SubItems(1).ForeColor = ASet.f7_Color4
                            itmA2.SubItems(2).ForeColor = ASet.f7_Color5
                            itmA2.Tag = "#_#L" & Safe(PosS).KEY
                            itmA2.SubItems(1).Tag = "SPass"
                            ListFile.Items.AddRange(New ListViewItem() {itmA2})
                        End If

                        If Safe(PosS).sUrl <> "" Then

                            Dim itmA3 As New ListViewItem(New String() {"Login", "Url:", Safe(PosS).sUrl}, 0) With {
                            .UseItemStyleForSubItems = False}
                            itmA3.SubItems(0).ForeColor = ASet.f7_Color0
                            itmA3.SubItems(1).ForeColor = ASet.f7_Color4
                            itmA3.SubItems(2).ForeColor = ASet.f7_Color7
                            ' URLs normally use Color7. With the client option on and
                            ' Intern_WebCheck returning False, the value uses Color2 instead.
                            If ASet.f7_chkClient = True Then
                                If Intern_WebCheck(Safe(PosS).sUrl) = False Then
                                    itmA3.SubItems(1).ForeColor = ASet.f7_Color4
                                    itmA3.SubItems(2).ForeColor = ASet.f7_Color2
                                End If
                            End If
                            itmA3.Tag = "#_#L" & Safe(PosS).KEY
                            itmA3.SubItems(1).Tag = "SUrl"
                            ListFile.Items.AddRange(New ListViewItem() {itmA3})
                        End If

                        ' The category row is always added as the last row of the block, even when
                        ' sCat is empty.
                        Dim itmA4 As New ListViewItem(New String() {"Login", "Kategorie:", Safe(PosS).sCat}, 0) With {
                            .UseItemStyleForSubItems = False}
                        itmA4.SubItems(0).ForeColor = ASet.f7_Color0
                        itmA4.SubItems(1).ForeColor = ASet.f7_Color4
                        itmA4.SubItems(2).ForeColor = ASet.f7_Color5
                        itmA4.Tag = "#_#L" & Safe(PosS).KEY
                        itmA4.SubItems(1).Tag = "SCat"
                        ListFile.Items.AddRange(New ListViewItem() {itmA4})
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Adds a "Links" block when the record has internal links, a data folder or tags. It also sets
    ''' whether files can be dropped on ListFile, according to the folder.
    ''' </summary>
    Private Sub ListFile_Load_Link(ByVal ID As Integer)
        On Error Resume Next
        If DATA(ID).iLNK > 0 Or DATA(ID).DatOrdner <> "" Or DATA(ID).TAGS <> "" Then
            Dim Anpassen As Integer
            ' The image index for the header is 2 when the symbol option is set and 0 otherwise.
            If ASet.f7_chkSymReg2 Then
                Anpassen = 2
            Else
                Anpassen = 0
            End If

            ' The header has Tag "Links" and no group argument, while the child rows are placed in
            ' ListFile.Groups("Links").
            Dim itmB4 As New ListViewItem(New String() {"Links:", "", ""}, Anpassen) With {
              .Tag = "Links",
              .UseItemStyleForSubItems = False}
            If ASet.f7_chkColorReg = True Then
                If ASet.f1_DarkMode = True Then
                    itmB4.SubItems(0).BackColor = Color.FromArgb(90, 90, 90)
                    itmB4.SubItems(1).BackColor = Color.FromArgb(90, 90, 90)
                    itmB4.SubItems(2).BackColor = Color.FromArgb(90, 90, 90)
                Else
                    itmB4.SubItems(0).BackColor = Color.WhiteSmoke
                    itmB4.SubItems(1).BackColor = Color.WhiteSmoke
                    itmB4.SubItems(2).BackColor = Color.WhiteSmoke
                End If
            Else
                itmB4.SubItems(0).BackColor = ListFile.BackColor
                itmB4.SubItems(1).BackColor = ListFile.BackColor
                itmB4.SubItems(2).BackColor = ListFile.BackColor
            End If
            itmB4.SubItems(0).ForeColor = ASet.f7_Color2
            itmB4.SubItems(1).ForeColor = ASet.f7_Color2
            itmB4.SubItems(2).ForeColor = ASet.f7_Color2
            ListFile.Items.AddRange(New ListViewItem() {itmB4})

            If DATA(ID).iLNK > 0 Then
                Dim ILp As Integer
                ' ILINK is read 1-based, from 1 to iLNK. A Whois of ">>>>>>" is shown as it is,
                ' and any other value gets a colon added.
                For ILp = 1 To DATA(ID).iLNK
                    Dim ILpx As String
                    If DATA(ID).ILINK(ILp).Whois = ">>>>>>" Then
                        ILpx = ">>>>>>"
                    Else
                        ILpx = DATA(ID).ILINK(ILp).Whois & ":"
                    End If
                    Dim itmB0 As New ListViewItem(New String() {"Links:", ILpx, DATA(ID).ILINK(ILp).Name}, 0, ListFile.Groups("Links")) With {
                          .UseItemStyleForSubItems = False}
                    itmB0.SubItems(0).ForeColor = ASet.f7_Color0
                    itmB0.SubItems(1).ForeColor = ASet.f7_Color4
                    itmB0.SubItems(2).ForeColor = ASet.f7_Color7

                    ' Link rows are tagged "#_#_" plus the link name.
                    itmB0.Tag = "#_#_" & DATA(ID).ILINK(ILp).Name
                    itmB0.SubItems(1).Tag = "Link"
                    ListFile.Items.AddRange(New ListViewItem() {itmB0})
                Next
            End If

            If (DATA(ID).DatOrdner <> "") Then
                Dim itmB3 As New ListViewItem(New String() {"Links:", "Ordner:", DATA(ID).DatOrdner}, 0, ListFile.Groups("Links")) With {
                      .Tag = "Ordner",
                      .UseItemStyleForSubItems = False}
                With itmB3
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    If DataPortable = True Then
                        Dim NFolder As String
                        ' In portable mode, every "Portable:\" is replaced with DataPortableLnk
                        ' before the existence check. For example, "Portable:\Docs" with
                        ' DataPortableLnk "X:\" becomes "X:\Docs". The row still shows the
                        ' unresolved path.
                        NFolder = Replace(DATA(ID).DatOrdner, "Portable:\", DataPortableLnk, , -1)
                        ' Dropping onto the list is allowed only when the folder exists; a missing
                        ' folder is shown in Color2.
                        If System.IO.Directory.Exists(NFolder) Then
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color7
                            ListFile.AllowDrop = True
                        Else
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color2
                            ListFile.AllowDrop = False
                        End If
                    Else
                        If System.IO.Directory.Exists(DATA(ID).DatOrdner) Then
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color7
                            ListFile.AllowDrop = True
                        Else
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color2
                            ListFile.AllowDrop = False
                        End If
                    End If
                End With
                ListFile.Items.AddRange(New ListViewItem() {itmB3})
            Else
                ' No folder also turns dropping off. If the record has none of links, folder or
                ' tags, AllowDrop is not changed.
                ListFile.AllowDrop = False
            End If

            ' Tags are shown as one row with the whole TAGS string.
            If (DATA(ID).TAGS <> "") Then
                Dim itmB1 As New ListViewItem(New String() {"Links:", "Tags:", DATA(ID).TAGS}, 0, ListFile.Groups("Links")) With {
                      .Tag = "Tags",
                      .UseItemStyleForSubItems = False}
                With itmB1
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {itmB1})
            End If
        End If
        On Error GoTo 0
    End Sub

End Class
