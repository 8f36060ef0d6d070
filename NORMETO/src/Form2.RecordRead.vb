' Loads one record from DATA into the form's controls and colours the panel above the tabs to
' match the selected tab. TabRegIcon_Color and TabRegIcon_ColorNoImage both pick PanelReg's
' background from the selected page's Name. The first also sets that tab's icon and fills ListData
' on the first visit to TabLnk; the second copies the tab caption instead. Datensatz_READ copies
' record DATA(ID) field by field into text boxes, combo boxes, the notes box, date pickers and the
' photo box. It also writes ART back into the record and sets form-level fields (MerkGREATE,
' MerkKey, MerkSta and the TempFoto* values) that it does not read itself.
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub TabRegIcon_Color()
        ' Without a selected tab SelectedIndex is -1, and TabPages.Item(-1) would throw, so the
        ' method returns before indexing.
        If Me.TabControl1.SelectedTab Is Nothing Then Exit Sub
        ' Selection is by page Name, so a page whose Name is not listed leaves PanelReg's colour
        ' unchanged. Only the selected tab gets its ImageIndex (0 to 9 in case order), and it
        ' keeps that icon after another tab is chosen.
        Select Case Me.TabControl1.TabPages.Item(Me.TabControl1.SelectedIndex).Name.ToString
            Case "TabPost"
                PanelReg.BackColor = RegColor_Post
                TabPost.ImageIndex = 0
            Case "TabLnk"
                PanelReg.BackColor = RegColor_Lnk
                TabLnk.ImageIndex = 1
                ' ListData is loaded only while it is empty, so the first visit fills it and later
                ' visits reuse the items.
                If ListData.Items.Count = 0 Then ListData_Load()
            Case "TabPrivat"
                PanelReg.BackColor = RegColor_Privat
                TabPrivat.ImageIndex = 2
            Case "TabOffice"
                PanelReg.BackColor = RegColor_Office
                TabOffice.ImageIndex = 3
            Case "TabBank"
                PanelReg.BackColor = RegColor_Bank
                TabBank.ImageIndex = 4
            Case "TabOther"
                PanelReg.BackColor = RegColor_Other
                TabOther.ImageIndex = 5
            Case "TabZA"
                PanelReg.BackColor = RegColor_ZA
                TabZA.ImageIndex = 6
            Case "TabZB"
                PanelReg.BackColor = RegColor_ZB
                TabZB.ImageIndex = 7
            Case "TabZC"
                PanelReg.BackColor = RegColor_ZC
                TabZC.ImageIndex = 8
            Case "TabFoto"
                PanelReg.BackColor = RegColor_Foto
                TabFoto.ImageIndex = 9
        End Select
    End Sub

    Private Sub TabRegIcon_ColorNoImage()
        If Me.TabControl1.SelectedTab Is Nothing Then Exit Sub
        ' Unlike TabRegIcon_Color, this sets no tab icons and never loads ListData.
        PanelReg.Text = Me.TabControl1.TabPages.Item(Me.TabControl1.SelectedIndex).Text
        Select Case Me.TabControl1.TabPages.Item(Me.TabControl1.SelectedIndex).Name.ToString
            Case "TabPost" : PanelReg.BackColor = RegColor_Post
            Case "TabLnk" : PanelReg.BackColor = RegColor_Lnk
            Case "TabPrivat" : PanelReg.BackColor = RegColor_Privat
            Case "TabOffice" : PanelReg.BackColor = RegColor_Office
            Case "TabBank" : PanelReg.BackColor = RegColor_Bank
            Case "TabOther" : PanelReg.BackColor = RegColor_Other
            Case "TabZA" : PanelReg.BackColor = RegColor_ZA
            Case "TabZB" : PanelReg.BackColor = RegColor_ZB
            Case "TabZC" : PanelReg.BackColor = RegColor_ZC
            Case "TabFoto" : PanelReg.BackColor = RegColor_Foto
        End Select
    End Sub

    Private Sub Datensatz_READ(ByVal ID As Integer)
        ' With Resume Next, any failing statement is skipped and the rest still runs, so a bad ID
        ' or a Nothing field leaves a partly filled form rather than an exception.
        On Error Resume Next
        Dim I As Integer

        List_AllTags()

        FileText.Text = DATA(ID).BEZ

        ' GRE, KEY and STA are copied into form-level fields that this method does not use
        ' further.
        MerkGREATE = DATA(ID).GRE
        MerkKey = DATA(ID).KEY
        MerkSta = DATA(ID).STA

        ' The only write to DATA here: the record's ART is recomputed from GetDataSymbol each time
        ' it is read.
        DATA(ID).ART = GetDataSymbol(DATA, ID)

        ComboBox1.Text = DATA(ID).Anrede

        Text01.Text = DATA(ID).Vorname
        Text02.Text = DATA(ID).Nachname

        Text03.Text = DATA(ID).Ortsteil
        Text04.Text = DATA(ID).StrasseNr
        Text06.Text = DATA(ID).PLZ_Wohnort
        Text07.Text = DATA(ID).Wohnort
        Text08.Text = DATA(ID).PlusCode
        ComboBox4.Text = DATA(ID).Region


        ' ListLnk is cleared and refilled only when iLNK is above zero.
        If DATA(ID).iLNK > 0 Then
            Me.ListLnk.Items.Clear()
            Me.ListLnk.BeginUpdate()
            ' Link entries are 1-based, from 1 to iLNK. Each row's Tag holds its array index and
            ' every row uses image 0.
            For I = 1 To DATA(ID).iLNK
                Dim lvitm1 As New ListViewItem(New String() {DATA(ID).ILINK(I).Whois, DATA(ID).ILINK(I).Name}, 0)
                lvitm1.Tag = I
                Dim lvitms() As ListViewItem = {lvitm1}
                Me.ListLnk.Items.AddRange(lvitms)
            Next I
            If Me.ListLnk.Items.Count > 0 Then
                Me.ListLnk.Columns.Item(0).Width = 100
                ' In WinForms a column width of -1 sizes the column to its longest item. Column 0
                ' stays fixed at 100 pixels.
                Me.ListLnk.Columns.Item(1).Width = -1
            End If
            Me.ListLnk.EndUpdate()
        End If

        Text63.Text = DATA(ID).DatOrdner
        Text66.Text = DATA(ID).TAGS

        ' The "Portable:\" prefix is expanded with DataPortableLnk before RemBackS runs.
        ' ButD_Folder is enabled only when the resulting path is non-empty.
        Dim TempDA0 As String = RemBackS(Replace(Text63.Text, "Portable:\", DataPortableLnk))
        If TempDA0 <> "" Then
            ButDel_Folder.Enabled = True
        Else
            ButDel_Folder.Enabled = False
        End If

        ' The four private contact lists are 1-based with counts pTANZ, pMANZ, pEANZ and pWANZ.
        ' Every Whois becomes a combo item, and entry 1 is shown as the combo text.
        If DATA(ID).pTANZ > 0 Then
            For I = 1 To DATA(ID).pTANZ
                ComboPTelefon.Items.Add(DATA(ID).pPTelefon(I).Whois)
            Next
            ComboPTelefon.Text = DATA(ID).pPTelefon(1).Whois
        End If
        If DATA(ID).pMANZ > 0 Then
            For I = 1 To DATA(ID).pMANZ
                ComboPMobil.Items.Add(DATA(ID).pPMobil(I).Whois)
            Next
            ComboPMobil.Text = DATA(ID).pPMobil(1).Whois
        End If
        If DATA(ID).pEANZ > 0 Then
            For I = 1 To DATA(ID).pEANZ
                ComboPMail.Items.Add(DATA(ID).pPEMail(I).Whois)
            Next
            ComboPMail.Text = DATA(ID).pPEMail(1).Whois
        End If
        If DATA(ID).pWANZ > 0 Then
            For I = 1 To DATA(ID).pWANZ
                ComboPWeb.Items.Add(DATA(ID).pPWeb(I).Whois)
            Next
            ComboPWeb.Text = DATA(ID).pPWeb(1).Whois
        End If
        Text21.Text = DATA(ID).pFax

        Text40.Text = DATA(ID).gFirma
        Text41.Text = DATA(ID).gAbteilung
        ' Business contacts follow the same 1-based pattern with counts gTANZ, gMANZ, gEANZ and
        ' gWANZ.
        If DATA(ID).gTANZ > 0 Then
            For I = 1 To DATA(ID).gTANZ
                ComboGTelefon.Items.Add(DATA(ID).gGTelefon(I).Whois)
            Next
            ComboGTelefon.Text = DATA(ID).gGTelefon(1).Whois
        End If
        If DATA(ID).gMANZ > 0 Then
            For I = 1 To DATA(ID).gMANZ
                ComboGMobil.Items.Add(DATA(ID).gGMobil(I).Whois)
            Next
            ComboGMobil.Text = DATA(ID).gGMobil(1).Whois
        End If
        If DATA(ID).gEANZ > 0 Then
            For I = 1 To DATA(ID).gEANZ
                ComboGMail.Items.Add(DATA(ID).gGEmail(I).Whois)
            Next
            ComboGMail.Text = DATA(ID).gGEmail(1).Whois
        End If
        If DATA(ID).gWANZ > 0 Then
            For I = 1 To DATA(ID).gWANZ
                ComboGWeb.Items.Add(DATA(ID).gGWEB(I).Whois)
            Next
            ComboGWeb.Text = DATA(ID).gGWEB(1).Whois
        End If
        Text43.Text = DATA(ID).gFax

        Text45.Text = DATA(ID).gStrasseNr
        Text46.Text = DATA(ID).gPost
        Text47.Text = DATA(ID).gPLZ
        Text48.Text = DATA(ID).gORT

        Text70.Text = DATA(ID).Bank
        ' IBAN, BIC, BLZ and Konto go through SecureToString with argument 0 before display. Bank
        ' and Mandat are shown as stored.
        Text71.Text = SecureToString(DATA(ID).IBAN, 0)
        Text72.Text = SecureToString(DATA(ID).BIC, 0)
        Text73.Text = DATA(ID).Mandat
        Text74.Text = SecureToString(DATA(ID).BLZ, 0)
        Text75.Text = SecureToString(DATA(ID).Konto, 0)

        ' An empty gender shows "Keine Angabe" rather than blank combo text.
        If DATA(ID).Geschlecht = "" Then
            ComboBox9.Text = "Keine Angabe"
        Else
            ComboBox9.Text = DATA(ID).Geschlecht
        End If

        ' Only text beginning with the RTF header is loaded as RTF; anything else is set as plain
        ' text.
        If DATA(ID).Bemerkung.StartsWith("{\rtf1\") Then
            Dim BsM As String = DATA(ID).Bemerkung
            ' In dark mode a black-only colour table becomes white-only so the text stays
            ' readable. In light mode white tables become black-only. Both light-mode tests check
            ' the stored Bemerkung, and they cannot both match: in the white-plus-black table
            ' "\blue255;" is followed by "\red0", not "}".
            If ASet.f1_DarkMode = True Then
                If DATA(ID).Bemerkung.Contains("{\colortbl ;\red0\green0\blue0;}") Then
                    BsM = DATA(ID).Bemerkung.Replace("{\colortbl ;\red0\green0\blue0;}", "{\colortbl ;\red255\green255\blue255;}")
                End If
            Else
                If DATA(ID).Bemerkung.Contains("{\colortbl ;\red255\green255\blue255;\red0\green0\blue0;}") Then
                    BsM = DATA(ID).Bemerkung.Replace("{\colortbl ;\red255\green255\blue255;\red0\green0\blue0;}", "{\colortbl ;\red0\green0\blue0;}")
                End If
                If DATA(ID).Bemerkung.Contains("{\colortbl ;\red255\green255\blue255;}") Then
                    BsM = DATA(ID).Bemerkung.Replace("{\colortbl ;\red255\green255\blue255;}", "{\colortbl ;\red0\green0\blue0;}")
                End If
            End If
            RtfBox.Rtf = BsM
            ' Contains is case-sensitive but InStr with CompareMethod.Text is not. For text "Abc
            ' abc" and search "abc", Contains passes and InStr returns 1, so "Abc" gets selected.
            If Form2DblRtf <> "" Then
                If RtfBox.Text.Contains(Form2DblRtf) Then
                    Dim zPos As Integer = InStr(RtfBox.Text, Form2DblRtf, CompareMethod.Text)
                    If zPos > 0 Then
                        ' InStr is 1-based, hence zPos - 1. The length is set first, and assigning
                        ' SelectionStart keeps the current SelectionLength.
                        RtfBox.SelectionLength = Form2DblRtf.Length
                        RtfBox.SelectionStart = zPos - 1
                        Bem_RtfMouseup()
                    End If
                End If
            End If
        Else
            RtfBox.Text = DATA(ID).Bemerkung
        End If

        ' ButD is tested after loading, so for RTF notes it depends on the visible plain text, not
        ' on the markup.
        If RtfBox.Text <> "" Then
            ButD.Visible = True
        Else
            ButD.Visible = False
        End If

        Bem_SetProzent()

        ' For an empty birthday the picker is not assigned and keeps its earlier value.
        If DATA(ID).Geburtstag <> "" Then
            ' Stored as day.month.year with four-digit years, e.g. "07.03.1985", after trimming. A
            ' failed parse falls back to the picker's MinDate.
            Dim format1 As String = "dd.MM.yyyy"
            Dim result As DateTime
            If Not DateTime.TryParseExact(DATA(ID).Geburtstag.Trim, format1, Nothing,
                                   System.Globalization.DateTimeStyles.None, result) Then result = DateTimePicker1.MinDate
            DateTimePicker1.Value = result
        End If

        ' Text61 receives the raw string whatever the parse result, so unparseable text stays
        ' visible while the picker shows MinDate.
        Text61.Text = DATA(ID).Geburtstag
        Text65.Text = DATA(ID).Geburtsname

        ' The date of death uses the same format and MinDate fallback for DateTimePicker4.
        If DATA(ID).TodesTag <> "" Then
            Dim format2 As String = "dd.MM.yyyy"
            Dim result2 As DateTime
            If Not DateTime.TryParseExact(DATA(ID).TodesTag.Trim, format2, Nothing,
                                   System.Globalization.DateTimeStyles.None, result2) Then result2 = DateTimePicker4.MinDate
            DateTimePicker4.Value = result2
        End If

        Text64.Text = DATA(ID).TodesTag

        Text62.Text = DATA(ID).Geburtsort
        ' Any non-empty GebChkOFF ticks the box; its content is not inspected.
        If DATA(ID).GebChkOFF <> "" Then
            CheckGebOFF.Checked = True
        Else
            CheckGebOFF.Checked = False
        End If

        EditText1.Text = DATA(ID).Feld1
        EditText2.Text = DATA(ID).Feld2
        EditText3.Text = DATA(ID).Feld3

        If EditText3.Text <> "" Then
            ' But_Uhr1 is enabled only for a Feld3 of exactly 10 or 18 characters; lengths such as
            ' 9 or 11 leave it disabled.
            If EditText3.Text.Length = 10 Or EditText3.Text.Length = 18 Then
                But_Uhr1.Enabled = True
            Else
                But_Uhr1.Enabled = False
            End If
        Else
            But_Uhr1.Enabled = False
        End If

        EditText4.Text = DATA(ID).Feld4
        ' But_Uhr2 follows the same 10-or-18-character rule, applied to Feld4.
        If EditText4.Text <> "" Then
            If EditText4.Text.Length = 10 Or EditText4.Text.Length = 18 Then
                But_Uhr2.Enabled = True
            Else
                But_Uhr2.Enabled = False
            End If
        Else
            But_Uhr2.Enabled = False
        End If

        EditText5.Text = DATA(ID).Feld5
        EditText6.Text = DATA(ID).Feld6

        Text80.Text = DATA(ID).Feld7
        Text81.Text = DATA(ID).Feld8
        Text82.Text = DATA(ID).Feld9
        Text83.Text = DATA(ID).Feld10
        Text84.Text = DATA(ID).Feld11
        Text85.Text = DATA(ID).Feld12
        Text90.Text = DATA(ID).Feld13
        Text91.Text = DATA(ID).Feld14
        Text92.Text = DATA(ID).Feld15
        Text93.Text = DATA(ID).Feld16
        Text94.Text = DATA(ID).Feld17
        Text95.Text = DATA(ID).Feld18

        ' Photo state is cleared first, so a record without a usable photo does not keep the
        ' previous record's image or TempFoto values.
        FotoBox.Tag = Nothing
        FotoBox.Image = Nothing

        TempFotoTyp = 0
        TempFotoName = ""
        TempFotoBytes = Nothing
        TempFotoOrgDate = ""
        TempFotoDateEdit = ""
        TempFotoOrgFile = ""

        But_Pic_Add.Text = "Datei &öffnen"

        ' The Temp values, the label and the thumbnails are set only when bytes exist and
        ' Foto_Load returns True. The other two paths show a placeholder chosen by dark mode and
        ' hide the three photo buttons.
        If DATA(ID).FotoBytes IsNot Nothing Then
            If Foto_Load(DATA(ID).FotoBytes) = True Then
                TempFotoTyp = DATA(ID).FotoTyp
                TempFotoName = DATA(ID).FotoName
                TempFotoBytes = DATA(ID).FotoBytes

                TempFotoOrgDate = DATA(ID).FotoOrgDate
                TempFotoDateEdit = DATA(ID).FotoDateEdit
                TempFotoOrgFile = DATA(ID).FotoOrgFile

                Dim Datum As String = DATA(ID).FotoDateEdit
                If Datum <> "" Then Datum = " vom " & DATA(ID).FotoDateEdit
                ' For a 640 by 480 image with an edit date the label reads "640 x 480 Pixel mit "
                ' plus the formatted byte size, then " vom " and the date. Without an edit date
                ' the suffix is dropped.
                BezPX.Text = FotoBox.Image.Width & " x " & FotoBox.Image.Height & " Pixel mit " & ByteToString(DATA(ID).FotoBytes.Length, True, True) & Datum

                FotoBox.Tag = DATA(ID).FotoName : But_Pic_No.Visible = True

                ' Two thumbnails are built from the same bytes, on Gainsboro and RoyalBlue
                ' backgrounds; Foto1 is the one shown.
                Foto1 = Foto_LoadSmall(DATA(ID).FotoBytes, Color.Gainsboro) : Foto2 = Foto_LoadSmall(DATA(ID).FotoBytes, Color.RoyalBlue) : FotoBoxSmall.Image = Foto1

                But_Pic_Edit.Visible = True
                But_Pic_Save.Visible = True
            Else
                If ASet.f1_DarkMode = True Then
                    FotoBox.Image = My.Resources.NoFoto2
                Else
                    FotoBox.Image = My.Resources.NoFoto1
                End If
                FotoBox.Tag = Nothing
                But_Pic_No.Visible = False
                But_Pic_Edit.Visible = False
                But_Pic_Save.Visible = False
            End If
        Else
            If ASet.f1_DarkMode = True Then
                FotoBox.Image = My.Resources.NoFoto2
            Else
                FotoBox.Image = My.Resources.NoFoto1
            End If
            FotoBox.Tag = Nothing
            But_Pic_No.Visible = False
            But_Pic_Edit.Visible = False
            But_Pic_Save.Visible = False
        End If


        ' Number_Read runs last, after every other field has been filled.
        Number_Read()

        ' This restores normal error handling for code that runs after this method.
        On Error GoTo 0
    End Sub

End Class
