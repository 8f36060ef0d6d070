''' <summary>
''' Shows the records of the main data arrays in a checkable list and writes the user's choice back
''' to them, either for export and print (from Grund.DATA) or for import (from Grund.IMPO).
''' Form4_Load sets up the labels and controls for the mode chosen by Grund.Form4View and
''' Grund.Form4Export. Filling the list is left to TimerStart, which calls Export_Read or
''' Import_Read. The select buttons, the group combo and the check handler keep the status text and
''' the enabled buttons in step, using the ListDataRun and ListSelect flags to skip per-item updates
''' during bulk changes. But_SET_Click copies each checkbox into the MARK field by list position,
''' sets the Grund result flags and closes the form. FormClosing saves the size, the list view and
''' the VCF and CSV options to Grund.ASet.
''' </summary>
Public Class Form4
    ''' <summary>
    ''' True from Form4_Load until TimerStart_Tick has filled the list. While it is set, But_SET,
    ''' But_ESC, the select buttons, But_View and ItemChecked all return at once, so nothing acts on
    ''' a half-built list.
    ''' </summary>
    Private ListDataRun As Boolean
    ''' <summary>
    ''' Set while code changes many checkboxes at once, so that ListData_ItemChecked skips its
    ''' per-item recount and status update; it is cleared once the bulk change ends.
    ''' </summary>
    Private ListSelect As Boolean
    ''' <summary>
    ''' Becomes True only after the first fill in TimerStart_Tick; until then
    ''' ComboEX_SelectedIndexChanged returns, so the ComboEX texts set while loading do not start a
    ''' group selection.
    ''' </summary>
    Private isStart As Boolean

    Private ResizeW As Integer
    Private ResizeH As Integer

    ''' <summary>
    ''' Guards Ani_InfoText so only one slide animation runs at a time; calls made while a slide is
    ''' running are dropped.
    ''' </summary>
    Private AniRun As Boolean
    ''' <summary>
    ''' True while the legend panel PanelLeg sits in its shown position; several handlers use it to
    ''' slide the panel out again automatically.
    ''' </summary>
    Private AniLegBB As Boolean
    ''' <summary>
    ''' Current left position of PanelLeg during the slide, moved one step per animation frame.
    ''' </summary>
    Private AniLegZZ As Integer

    ''' <summary>
    ''' Resets the result flags, takes the size from the settings, centres the form over Form1 and
    ''' sets the texts and controls for the mode. The list itself is filled later by TimerStart. On
    ''' Error Resume Next means a failing step is skipped and setup goes on.
    ''' </summary>
    Private Sub Form4_Load(ByVal sender As Object, ByVal e As EventArgs) _
        Handles MyBase.Load

        On Error Resume Next

        Grund.InWork = True

        ' These result flags are cleared before the user acts, so after the form closes they show
        ' only what this session set.
        Grund.ANT4 = False
        Grund.Ant4All = False
        Grund.Form4NumImport = False

        Call Grund.Form6_Shutdown()

        Me.Width = Grund.ASet.f4_Width
        Me.Height = Grund.ASet.f4_Height

        ' Centres over Form1. Example: with Form1 Width 1000 and Left 100, and this form 720 wide,
        ' Left = 500 - 360 + 100 = 240; the same is done for Top.
        Me.Left = CInt(Form1.Width / 2 - Me.Width / 2 + Form1.Left)
        Me.Top = CInt(Form1.Height / 2 - Me.Height / 2 + Form1.Top)

        Call Form4_Images_Load()
        Call Set_Color()

        ToolTippN.Active = Grund.ASet.f7_chkQuickInfo

        CheckVcf_OneFile.Checked = Grund.ASet.f4_VcfOne

        But_Ad3.Visible = False
        Grund.Ant4All = False
        Grund.ANT4 = False
        Grund.ImportAllItems = False

        Bez02.Text = "Einen Moment bitte ..."

        Me.Cursor = Cursors.WaitCursor

        ' False is export or print mode (records from Grund.DATA), True is import mode (records
        ' from Grund.IMPO); TimerStart_Tick makes the same split.
        Select Case Grund.Form4View

            Case False

                Select Case Grund.Form4Export

                    Case 1 '= Daten Export

                        Me.Text = "Datensätze als *.alrx exportieren ..."
                        LabAll.Text = "Export *.alrx"
                        CheckVcf_OneFile.Visible = False
                        LabTyp.Image = My.Resources.Resources.f04_alrx24
                        But_Safe.Visible = True
                        But_SET.Text = "&Exportieren"

                    Case 2 '= Daten Export

                        Me.Text = "Datensätze als *.csv exportieren ..."
                        LabAll.Text = "Export *.csv"
                        CheckVcf_OneFile.Visible = False
                        LabTyp.Image = My.Resources.Resources.f04_txt24
                        ComboTrenner.Items.Add("Trennzeichen Semikolon (Standard)")
                        ComboTrenner.Items.Add("Trennzeichen Komma")

                        ' Turns the stored separator back into a combo text. Any other character
                        ' is shown as "Trennzeichen " followed by the character, which FormClosing
                        ' strips off again, so the value survives a round trip.
                        Select Case Grund.ASet.f4_CsvTrenner
                            Case ";"
                                ComboTrenner.Text = "Trennzeichen Semikolon (Standard)"
                            Case ","
                                ComboTrenner.Text = "Trennzeichen Komma"
                            Case Else
                                ComboTrenner.Text = "Trennzeichen " & Grund.ASet.f4_CsvTrenner
                        End Select

                        ComboTrenner.Visible = True
                        But_SET.Text = "&Exportieren"

                    Case 6 '= VCard Export

                        LabAll.Text = "Export *.vcf"
                        Me.Text = "Datensätze als *.vcf exportieren ..."

                        ComboVcf_ID.Items.Add("VCard ANSI Standard")
                        ComboVcf_ID.Items.Add("VCard UTF-8 Android")

                        If ComboVcf_ID.Items.Count > 0 Then

                            ' The combo has two entries and SelectedIndex counts from 0, so the
                            ' stored 1-based value is clamped to 1..2 first. Example: a stored 5
                            ' becomes 2 and selects index 1; a stored 0 becomes 1 and selects
                            ' index 0.
                            If Grund.ASet.f4_VcfArt > 2 Then Grund.ASet.f4_VcfArt = 2
                            If Grund.ASet.f4_VcfArt < 1 Then Grund.ASet.f4_VcfArt = 1

                            ComboVcf_ID.SelectedIndex = (Grund.ASet.f4_VcfArt - 1)

                        End If

                        ComboVcf_ID.Visible = True
                        CheckVcf_OneFile.Visible = True
                        LabTyp.Image = Grund.Set_IcoExportMenu("Test.vcf", 32)
                        But_SET.Text = "&Exportieren"

                    Case 8 '= EXIF PNG Export

                        Me.Text = "Fotos exportieren ..."
                        LabAll.Text = "Export *.jpg"
                        CheckVcf_OneFile.Visible = False
                        LabTyp.Image = My.Resources.Resources.f04_png24
                        But_SET.Text = "&Exportieren"

                    Case 10 ' = Druck

                        Me.Text = "Datensätze ausdrucken ..."
                        LabAll.Text = "Drucken"
                        But_SET.Text = "&Drucken"
                        CheckVcf_OneFile.Visible = False
                        LabTyp.Image = My.Resources.Resources.f04_prt24

                    ' Export kinds 7 and 9 get only the settings shared by all export kinds below.
                    Case 7

                    Case 9

                End Select

                ColumnHeader2.Text = "Gruppe:"
                ' Blocks the button and check handlers until TimerStart_Tick has finished filling
                ' the list.
                ListDataRun = True

                ' Checked by default, so picking a group in ComboEX also selects its subgroups
                ' (prefix match); the box stays hidden until a group is picked.
                CheckUnder.Checked = True
                CheckUnder.Visible = False
                LabTyp.Visible = True

                But_PanelLeg.Visible = False

            Case True

                Me.Icon = My.Resources.ico_import
                Me.Text = "Datensätze importieren (" & Grund.Form4FileImport & ")"

                ' Picks the header icon from the lowercased extension of the import file; an
                ' unknown extension leaves the LabTyp image as it is.
                Select Case Grund.ExtOnly(Grund.Form4FileImport, True).ToLower

                    Case "csv"
                        LabTyp.Image = Grund.Set_IcoExportMenu("Test.csv", 32)
                    Case "vcf"
                        LabTyp.Image = Grund.Set_IcoExportMenu("Test.vcf", 32)
                    Case "alrx"
                        LabTyp.Image = My.Resources.Resources.f04_alrx24
                End Select

                LabTyp.Visible = True

                LabAll.Text = "Import *" & Grund.ExtOnly(Grund.Form4FileImport, False)
                PanelLeg_Pic1.Visible = True
                PanelLeg_Bez1.Visible = True
                ColumnHeader2.Text = "Gruppe:"

                ListDataRun = True

                ComboEX.Visible = False
                CheckUnder.Visible = False

                But_PanelLeg.Visible = True

                ' For a multi-VCF import the first legend line gets a different text.
                If Grund.Form4MultiVCF Then PanelLeg_Bez1.Text = "Datensatz aktuell vorhanden"

        End Select

        ' Fills the list from the timer tick, after Load returns, so the form can show the wait
        ' message and wait cursor first.
        TimerStart.Enabled = True

        ' Only Form1's cursor is reset here; this form keeps the wait cursor until TimerStart_Tick
        ' ends.
        Form1.Cursor = Cursors.Default

        On Error GoTo 0
        Exit Sub

    End Sub

    ''' <summary>
    ''' Saves this form's settings into Grund.ASet so the next open restores them, and clears
    ''' Grund.InWork.
    ''' </summary>
    Private Sub Form4_FormClosing(ByVal sender As Object,
                                  ByVal e As FormClosingEventArgs) _
        Handles Me.FormClosing

        Grund.InWork = False

        ' The size is stored only in the normal window state, so a maximised or minimised size is
        ' not reloaded as the default.
        If Me.WindowState = FormWindowState.Normal Then
            Grund.ASet.f4_Width = Me.Width
            Grund.ASet.f4_Height = Me.Height
        End If

        Grund.ASet.f4_VcfOne = CheckVcf_OneFile.Checked
        Grund.ASet.f4_ListView = ListData.View

        ' The list position is stored 1-based. When the VCF combo is hidden, the stored value is kept.
        If ComboVcf_ID.Visible And ComboVcf_ID.Items.Count > 0 Then
            Grund.ASet.f4_VcfArt = (ComboVcf_ID.SelectedIndex + 1)
        End If

        'Trennzeichen für CSV Export in Einstellungen speichern
        If ComboTrenner.Text <> "" Then

            ' Reverses the mapping in Form4_Load. Example: the text "Trennzeichen |" stores "|" as
            ' the separator.
            Select Case ComboTrenner.Text
                Case "Trennzeichen Semikolon (Standard)"
                    Grund.ASet.f4_CsvTrenner = ";"
                Case "Trennzeichen Komma"
                    Grund.ASet.f4_CsvTrenner = ","
                Case Else
                    Grund.ASet.f4_CsvTrenner = ComboTrenner.Text.Replace("Trennzeichen ", "")
            End Select

        End If

    End Sub

    ''' <summary>
    ''' Runs once after Load: it turns itself off first so it cannot fire again, fills the list for
    ''' the current mode, then releases the handlers by clearing ListDataRun and setting isStart.
    ''' </summary>
    Private Sub TimerStart_Tick(sender As Object, e As EventArgs) _
        Handles TimerStart.Tick

        TimerStart.Enabled = False

        ' Daten und Einstellungen im Viewer anzeigen ...
        Select Case Grund.Form4View

            Case False

                Call Export_Read()

            Case True

                Call Import_Read()

        End Select

        ' Focus setzen (Fokus vorher ist der TimerStart)...
        ListData.Focus()

        ' From here on the buttons and the check handler respond to the user.
        ListDataRun = False

        Me.Cursor = Cursors.Default
        isStart = True

    End Sub

    ''' <summary>
    ''' Enter runs the cancel button when it has the focus, and otherwise runs the action button,
    ''' but only if that button is enabled; Escape always cancels. Both calls go through the same
    ''' guards as a mouse click.
    ''' </summary>
    Private Sub Form4_KeyDown(ByVal sender As Object,
                              ByVal e As KeyEventArgs) _
        Handles Me.KeyDown

        Select Case e.KeyCode

            Case Keys.Return

                If But_ESC.Focused = True Then

                    Call But_ESC_Click(But_ESC, e)

                Else

                    If But_SET.Enabled Then
                        Call But_SET_Click(But_SET, e)
                    End If

                End If

            Case Keys.Escape

                Call But_ESC_Click(But_ESC, e)

        End Select

    End Sub

    ''' <summary>
    ''' Records the size at the start of an interactive resize.
    ''' </summary>
    Private Sub Form4_ResizeBegin(ByVal sender As Object,
                                  ByVal e As EventArgs) _
        Handles Me.ResizeBegin

        ResizeW = Me.Width
        ResizeH = Me.Height

    End Sub

    Private Sub Form4_ResizeEnd(ByVal sender As Object,
                                ByVal e As EventArgs) _
        Handles Me.ResizeEnd

        ' Both sides are reset together. Example: a drag to 900 x 400 ends at 720 x 480, so the
        ' width that was large enough is also reduced.
        If Me.Width < 720 Or Me.Height < 480 Then

            Me.Width = 720
            Me.Height = 480

        End If

        ' The form may not grow beyond Form1; again both sides are set together, to Form1's size.
        If Me.Width > Form1.Width Or
            Me.Height > Form1.Height Then

            Me.Width = Form1.Width
            Me.Height = Form1.Height

        End If

        ComboEX.Refresh()

    End Sub

    ''' <summary>
    ''' Builds the image list used by ListData. The positions matter: Export_Read uses each record's
    ''' ART value as the image index, and Import_Read uses 9 (file_new, new record), 10 (import_a16,
    ''' update) and 11 (import_c16, already current). Indexes 0 to 8 and 12 to 18 hold blank images,
    ''' 19 to 27 and 28 to 36 hold the same ImgOrd16 series, 37 is ImgRegA(2) and 38 to 46 are
    ''' ImgCC(0) to ImgCC(8). Inserting or removing an Add call shifts every later index.
    ''' </summary>
    Private Sub Form4_Images_Load()

        'ListImages Bilder Laden ...

        DataImages.Images.Clear()

        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)

        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.file_new)
        DataImages.Images.Add(My.Resources.import_a16)
        DataImages.Images.Add(My.Resources.import_c16)

        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(My.Resources.null_16)

        DataImages.Images.Add(Grund.ImgOrd16(5))
        DataImages.Images.Add(Grund.ImgOrd16(2))
        DataImages.Images.Add(Grund.ImgOrd16(3))
        DataImages.Images.Add(Grund.ImgOrd16(4))
        DataImages.Images.Add(Grund.ImgOrd16(1))
        DataImages.Images.Add(Grund.ImgOrd16(6))
        DataImages.Images.Add(Grund.ImgOrd16(7))
        DataImages.Images.Add(Grund.ImgOrd16(8))
        DataImages.Images.Add(Grund.ImgOrd16(0))

        DataImages.Images.Add(Grund.ImgOrd16(5))
        DataImages.Images.Add(Grund.ImgOrd16(2))
        DataImages.Images.Add(Grund.ImgOrd16(3))
        DataImages.Images.Add(Grund.ImgOrd16(4))
        DataImages.Images.Add(Grund.ImgOrd16(1))
        DataImages.Images.Add(Grund.ImgOrd16(6))
        DataImages.Images.Add(Grund.ImgOrd16(7))
        DataImages.Images.Add(Grund.ImgOrd16(8))
        DataImages.Images.Add(Grund.ImgOrd16(0))

        DataImages.Images.Add(Grund.ImgRegA(2))

        DataImages.Images.Add(Grund.ImgCC(0))
        DataImages.Images.Add(Grund.ImgCC(1))
        DataImages.Images.Add(Grund.ImgCC(2))
        DataImages.Images.Add(Grund.ImgCC(3))
        DataImages.Images.Add(Grund.ImgCC(4))
        DataImages.Images.Add(Grund.ImgCC(5))
        DataImages.Images.Add(Grund.ImgCC(6))
        DataImages.Images.Add(Grund.ImgCC(7))
        DataImages.Images.Add(Grund.ImgCC(8))

        ListData.SmallImageList = DataImages

    End Sub

    ''' <summary>
    ''' Changes colours only in dark mode; otherwise the controls keep the colours set in the
    ''' designer.
    ''' </summary>
    Private Sub Set_Color()

        If Grund.ASet.f1_DarkMode = True Then

            Me.BackColor = Grund.ASet.f7_Color0

            ListData.BackColor = Color.FromArgb(10, 10, 10)
            ListData.ForeColor = Color.White

            ComboTrenner.BackColor = Color.FromArgb(10, 10, 10)
            ComboTrenner.ForeColor = Color.White

            ComboVcf_ID.BackColor = Color.FromArgb(10, 10, 10)
            ComboVcf_ID.ForeColor = Color.White

            ComboEX.BackColor = Color.FromArgb(10, 10, 10)
            ComboEX.ForeColor = Color.White

            CheckUnder.BackColor = Color.FromArgb(70, 70, 70)
            CheckUnder.ForeColor = Color.White

            CheckVcf_OneFile.BackColor = Color.FromArgb(70, 70, 70)
            CheckVcf_OneFile.ForeColor = Color.White

            LabLine1.BackColor = Color.FromArgb(70, 70, 70)
            Bez02.ForeColor = Grund.ASet.f7_Color1

            But_SET.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_SetAll.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_SetXor.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_SetAll.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_View.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Safe.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_PanelLeg.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            But_SET.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_SetAll.BackColor = Color.FromArgb(70, 70, 70)
            But_SetXor.BackColor = Color.FromArgb(70, 70, 70)
            But_SetAll.BackColor = Color.FromArgb(70, 70, 70)
            But_View.BackColor = Color.FromArgb(70, 70, 70)
            But_Safe.BackColor = Color.FromArgb(70, 70, 70)
            But_PanelLeg.BackColor = Color.FromArgb(70, 70, 70)

            But_SET.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
            But_SetAll.ForeColor = Color.White
            But_SetXor.ForeColor = Color.White
            But_SetAll.ForeColor = Color.White
            But_View.ForeColor = Color.White
            But_Safe.ForeColor = Color.White
            But_PanelLeg.ForeColor = Color.White

        End If

    End Sub

    ''' <summary>
    ''' Each click toggles the legend panel, sliding it in or out.
    ''' </summary>
    Private Sub But_PanelLeg_Click(sender As Object, e As EventArgs) _
        Handles But_PanelLeg.Click

        Call Ani_InfoText()

    End Sub

    ''' <summary>
    ''' Commits the choice in the list. In export mode it either copies the checks to Grund.DATA or,
    ''' for printing, opens the print dialog and copies them only if that dialog reports OK. In
    ''' import mode it may ask whether the original groups are kept, then copies the checks to
    ''' Grund.IMPO. Does nothing while the list is being filled.
    ''' </summary>
    Private Sub But_SET_Click(ByVal sender As Object,
                              ByVal e As EventArgs) _
        Handles But_SET.Click

        Dim n As Integer
        Dim m As Integer
        Dim x As Integer

        If ListDataRun Then Exit Sub

        If Grund.Form4View = False Then

            ' The group path goes to Grund.Form4GrpFile without a trailing backslash. Example:
            ' "Kunden\" becomes "Kunden"; "Kunden" stays as it is.
            If ComboEX.Text.EndsWith("\") Then
                Grund.Form4GrpFile = ComboEX.Text.Substring(0, ComboEX.Text.Length - 1)
            Else
                Grund.Form4GrpFile = ComboEX.Text
            End If

            If Grund.Form4Export <> 10 Then
                If Export_Save() Then Me.Close()
            Else

                'Drucken
                Grund.Form26Multi = True
                ' Form26Multi is set before the dialog opens so the dialog can read it; setting
                ' Form26 to Nothing afterwards drops the default instance, so the next use builds
                ' a new one.
                Form26.ShowDialog()

                Form26 = Nothing

                If Grund.Form26OK Then

                    If ListData.Items.Count > 0 Then

                        ' List item idx belongs to Grund.DATA(idx + 1), because Export_Read adds
                        ' one item per record in order 1..DataSumme. Records whose group starts
                        ' with "Papierkorb" are skipped and keep the MARK = False that Export_Read
                        ' gave them.
                        m = (ListData.Items.Count - 1)

                        For idx As Integer = 0 To m

                            If Not Grund.DATA(idx + 1).GRA.StartsWith("Papierkorb") Then

                                Grund.DATA(idx + 1).MARK = ListData.Items(idx).Checked

                                If Grund.DATA(idx + 1).MARK Then Grund.ANT4 = True

                            End If

                        Next

                    End If

                    Me.Close()

                End If

            End If

        Else

            ' Counts import records that are not yet under "#Importiert\". The question is asked
            ' only if the database already holds records, this is not a multi-VCF import, and that
            ' count is above zero; otherwise the answer is taken as JA, which keeps the original
            ' groups.
            If Grund.DataSumme > 0 Then

                For idx As Integer = 1 To Grund.IMPOAnz

                    If Not Grund.IMPO(idx).GRA.StartsWith("#Importiert\") Then x = (x + 1)

                Next

                If Grund.Form4MultiVCF Then x = 0

                If x > 0 Then

                    n = Grund.MSG_SHOW(Me, 4, 2, 3, "Sollen alle zu importierenden Datensätze mit den originalen Gruppenbezeichnungen importiert werden? Wenn Sie dies mit NEIN beantworten werden alle Datensätze in der Gruppe " & Grund.ANF & "#Importiert" & Grund.ANF & " abgelegt.", "")

                Else

                    n = Grund.JA

                End If

            Else

                n = Grund.JA

            End If

            ' ABBRUCH leaves the form open. NEIN puts each marked record under "#Importiert\"
            ' unless it is already there or in "Papierkorb\". Example: "Kunden\Nord" becomes
            ' "#Importiert\Kunden\Nord". JA leaves the groups unchanged.
            Select Case n
                Case Grund.ABBRUCH
                    Exit Sub
                Case Grund.NEIN

                    Grund.Form4NumImport = True

                    For idx As Integer = 1 To Grund.IMPOAnz

                        If Grund.IMPO(idx).MARK Then

                            If Not Grund.IMPO(idx).GRA.StartsWith("#Importiert\") Then
                                If Not Grund.IMPO(idx).GRA.StartsWith("Papierkorb\") Then Grund.IMPO(idx).GRA = "#Importiert\" & Grund.IMPO(idx).GRA
                            End If

                            Grund.ANT4 = True

                        End If

                    Next

                Case Else

            End Select

            ' Copies the final checkbox states to Grund.IMPO(...).MARK and sets ImportAllItems
            ' when every item is checked.
            Call Import_Save()

            Me.Close()

        End If

        Exit Sub

    End Sub

    ''' <summary>
    ''' Opens Form61 with Grund.ANT61A set; if Form61 sets Grund.ANT61, the same commit as the
    ''' action button follows.
    ''' </summary>
    Private Sub But_Safe_Click(ByVal sender As Object,
                               ByVal e As EventArgs) _
        Handles But_Safe.Click

        Grund.ANT61A = True

        Form61.ShowDialog()

        Form61 = Nothing

        If Grund.ANT61 Then
            Call But_SET_Click(sender, e)
        End If

    End Sub

    ''' <summary>
    ''' Marks every import record for a full replacement of the database. It needs a JA to the first
    ''' question, and also to a second question unless f7_chkNoInfo is set. It clears IsNEW on all
    ''' records, sets the three all-import flags and closes without Import_Save, so the checkboxes
    ''' in the list play no part.
    ''' </summary>
    Private Sub But_Ad3_Click(ByVal sender As Object,
                              ByVal e As EventArgs) _
        Handles But_Ad3.Click

        Dim n As Integer
        Dim i As Integer

        'FRAGE: DATENBANK LÖSCHEN?
        n = Grund.MSG_SHOW(Me, 3, 3, 4,
                           "Möchten Sie ihre Datenbank löschen und eine neue Datenbank aus der geladenen Datei erstellen?" & Chr(13) & Chr(10) & Chr(13) & Chr(10) &
                           "Wenn Sie sich nicht sicher sind, dann sollten Sie NEIN wählen.", "")
        If n <> Grund.JA Then Exit Sub

        If Grund.ASet.f7_chkNoInfo = False Then

            'FRAGE: SIND SIE SICHER?
            n = Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie wirklich fortfahren?", "")
            If n <> Grund.JA Then Exit Sub

        End If

        For i = 1 To Grund.IMPOAnz

            Grund.IMPO(i).MARK = True
            Grund.IMPO(i).IsNEW = 0

        Next

        Grund.Ant4All = True
        Grund.ANT4 = True
        Grund.ImportAllItems = True

        Me.Close()

    End Sub

    ''' <summary>
    ''' Ignored while the list is being filled, so the form cannot close halfway through Export_Read
    ''' or Import_Read.
    ''' </summary>
    Private Sub But_ESC_Click(ByVal sender As Object,
                              ByVal e As EventArgs) _
        Handles But_ESC.Click

        If ListDataRun Then Exit Sub

        Me.Close()

    End Sub

    ''' <summary>
    ''' Blocks typing, so the combo can only change through its list entries.
    ''' </summary>
    Private Sub ComboVcf_ID_KeyPress(sender As Object, e As KeyPressEventArgs) _
        Handles ComboVcf_ID.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Checks every item except grey ones (records in "Papierkorb" for export, "already current"
    ''' records for import); a multi-VCF import checks all items. ListSelect stops
    ''' ListData_ItemChecked from recounting for each item, so the count and status are set once at
    ''' the end. Example: 10 items with 2 grey gives "8 von 10".
    ''' </summary>
    Private Sub But_SetAll_Click(ByVal sender As Object,
                                 ByVal e As EventArgs) _
        Handles But_SetAll.Click

        Dim idx As Integer
        Dim max As Integer

        If ListDataRun Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Bez02.Text = "Einen Moment bitte ..."

        If AniLegBB Then Call Ani_InfoText() '= Blend Infos automatisch aus

        ListSelect = True

        But_SetXor.Enabled = False
        But_SetAll.Enabled = False
        But_View.Enabled = False

        But_SetXor.Enabled = True
        But_SetAll.Enabled = True
        But_View.Enabled = True

        ' ComboEX_SelectedIndexChanged ignores this text, so it does not start a group selection.
        ComboEX.Text = "Komplette Datenbank"

        ListData.BeginUpdate()

        For idx = 0 To (ListData.Items.Count - 1)

            If Grund.Form4MultiVCF Then

                ListData.Items(idx).Checked = True
                max = (max + 1)

            Else

                If ListData.Items(idx).ForeColor <> Color.Gray Then
                    ListData.Items(idx).Checked = True
                    max = (max + 1)
                End If

            End If

        Next

        ListData.EndUpdate()

        If max > 0 Then

            Bez02.Text = max & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."

            But_SET.Enabled = True
            But_Safe.Enabled = True

        Else

            Bez02.Text = "Kein Datensatz ausgewählt ..."

            But_SET.Enabled = False
            But_Safe.Enabled = False

        End If

        ListData.Focus()

        ListSelect = False

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Inverts the selection. The states are first copied into a 1-based array sized Count + 1
    ''' (index 0 unused), inverted there and written back in one pass, so every item is decided from
    ''' its state before the button was pressed. Items that were checked become unchecked. Unchecked
    ''' items become checked unless they are grey, which only a multi-VCF import allows.
    ''' </summary>
    Private Sub But_SetXor_Click(ByVal sender As Object,
                                 ByVal e As EventArgs) _
        Handles But_SetXor.Click

        Dim idx As Integer
        Dim min As Integer
        Dim tmp() As Boolean

        If ListDataRun Then Exit Sub

        Me.Cursor = Cursors.WaitCursor

        Bez02.Text = "Einen Moment bitte ..."

        If AniLegBB Then Call Ani_InfoText() '= Blend Infos automatisch aus

        ListSelect = True

        But_SetXor.Enabled = False
        But_SetAll.Enabled = False
        But_View.Enabled = False

        But_SetXor.Enabled = True
        But_SetAll.Enabled = True
        But_View.Enabled = True

        ListData.BeginUpdate()

        ReDim tmp(ListData.Items.Count)

        For idx = 0 To (ListData.Items.Count - 1)

            tmp(idx + 1) = ListData.Items(idx).Checked

        Next

        ' min counts only items that become checked. Example: 5 items, 2 checked and 1 grey and
        ' unchecked: the 2 are cleared and the other 2 are checked, so the text is "2 von 5".
        For idx = 0 To (ListData.Items.Count - 1)

            If tmp(idx + 1) Then

                tmp(idx + 1) = False

            Else

                If Grund.Form4MultiVCF Then

                    tmp(idx + 1) = True
                    min = (min + 1)

                Else

                    If ListData.Items(idx).ForeColor <> Color.Gray Then
                        tmp(idx + 1) = True
                        min = (min + 1)
                    End If

                End If

            End If

        Next

        For idx = 0 To (ListData.Items.Count - 1)

            ListData.Items(idx).Checked = tmp(idx + 1)

        Next

        ListData.EndUpdate()

        ' When min equals the item count, every item is now checked and the combo shows the
        ' whole-database text; 0 disables both action buttons.
        Select Case min

            Case 0

                Bez02.Text = "Kein Datensatz ausgewählt"
                ComboEX.Text = "Kein Datensatz ausgewählt"

                But_SET.Enabled = False
                But_Safe.Enabled = False

            Case ListData.Items.Count

                Bez02.Text = min & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."

                ComboEX.Text = "Komplette Datenbank"

                But_SET.Enabled = True
                But_Safe.Enabled = True

            Case Else

                Bez02.Text = min & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."

                ComboEX.Text = "Auswahl bestimmt Benutzer"

                But_SET.Enabled = True
                But_Safe.Enabled = True

        End Select

        ListData.Focus()

        ListSelect = False

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Fills the list for export or print. It builds one list group per tree entry whose TagIndex
    ''' is above 9999, keyed "Key1".."KeyN" and sorted by full path. Then it adds one item per
    ''' record in Grund.DATA order, so that list position idx matches DATA(idx + 1), and it fills
    ''' ComboEX with the group paths for selection by group.
    ''' </summary>
    Private Sub Export_Read()

        Dim idx As Integer
        Dim ini As Integer

        Dim strGrp As String

        Dim strHdr() As Grund.TREETMP
        Dim strGrpBez() As String

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Select Case Grund.ASet.f4_ListView

            Case View.List
                But_View.BackgroundImage = My.Resources.view4_16

            Case View.Details
                But_View.BackgroundImage = My.Resources.view2_16

        End Select

        ListData.BeginUpdate()

        ListData.View = CType(Grund.ASet.f4_ListView, View)

        ListData.Items.Clear()

        ListData.Groups.Clear()
        ' Disposing the header removes the third column; in export mode the list shows only name
        ' and group, and the third column is used by the import status text.
        ListData.Columns.Item(2).Dispose()

        ListSelect = True

        'GRUPPENHEADER LADEN...
        ini = 0
        ' strHdr and strGrpBez are 1-based; slot 0 stays empty, and ini counts the groups that are
        ' used.
        ReDim strHdr(ini)

        For idx = 1 To Grund.TAnz

            If Grund.TreeU(idx).TagIndex > 9999 Then

                ini = (ini + 1)
                ReDim Preserve strHdr(ini)

                strHdr(ini).FullPath = Grund.TreeU(idx).FullPath
                strHdr(ini).SmallPath = "Key" & ini

            End If

        Next

        ReDim strGrpBez(UBound(strHdr))

        For idx = 1 To ini

            strGrpBez(idx) = strHdr(idx).FullPath

        Next

        ' Sorts strHdr by full path, using strGrpBez as the keys, so the groups appear in
        ' alphabetical order while each keeps its "KeyN" key. The empty slot 0 sorts first and
        ' stays at index 0.
        Array.Sort(strGrpBez, strHdr)

        For idx = 1 To ini

            ListData.Groups.Add(strHdr(idx).SmallPath, strHdr(idx).FullPath)

        Next

        'DATENSÄTZE LADEN...
        For idx = 1 To Grund.DataSumme

            strGrp = ""

            ' A record belongs to a group only when its GRA equals the group's full path exactly.
            ' If no group matches, strGrp stays empty, the group lookup finds nothing, and the
            ' item is added without a group.
            For j As Integer = 1 To ini

                If Grund.DATA(idx).GRA = strHdr(j).FullPath Then

                    strGrp = Grund.RemBackS(strHdr(j).SmallPath)
                    Exit For

                End If

            Next

            Dim n As New ListViewItem(New String() {Grund.DATA(idx).BEZ, Grund.DATA(idx).GRP}, Grund.DATA(idx).ART, ListData.Groups(strGrp))

            ' Grey marks records in "Papierkorb"; the select-all and invert buttons skip grey
            ' items.
            If Grund.DATA(idx).GRA.StartsWith("Papierkorb") Then n.ForeColor = Color.Gray

            n.Tag = idx

            ' Photo export (kind 8) checks only records that have photo bytes; every other kind
            ' starts with all records checked.
            If Grund.Form4Export = 8 Then

                If Grund.DATA(idx).FotoBytes IsNot Nothing Then n.Checked = True

            Else
                n.Checked = True
            End If

            ' MARK is cleared for every record, so only the commit in But_SET_Click sets it again.
            Grund.DATA(idx).MARK = False

            ListData.Items.AddRange(New ListViewItem() {n})

        Next

        ListSelect = False

        ListData.EndUpdate()

        If ListData.Items.Count > 0 And ListData.View = View.Details Then

            ListData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            ListData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

        End If

        'NEUE GRUPPENBEWERTE FÜR "EXPAND"
        For idx = 1 To ini

            ComboEX.Items.Add(strHdr(idx).FullPath)

        Next

        But_SET.Enabled = True
        But_Safe.Enabled = True
        But_View.Enabled = True

        If Grund.Form4Export = 8 Then

            ComboEX.Text = "Alle Datensätze mit Foto"

            ' Example: 40 records, 12 of them with a photo, gives "12 von 40".
            Bez02.Text = ListData.CheckedItems.Count & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."

        Else

            ComboEX.Text = "Komplette Datenbank"

            Bez02.Text = ListData.Items.Count & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."

        End If

        ini = 0
        Erase strHdr

        Me.Cursor = Cursors.Default

        On Error GoTo 0
        Exit Sub

    End Sub

    ''' <summary>
    ''' Copies each checkbox into Grund.DATA(idx + 1).MARK by list position and sets ANT4 if at
    ''' least one is marked. It always returns True, so the caller always closes the form.
    ''' </summary>
    Private Function Export_Save() As Boolean

        Dim ret As Boolean = True
        Dim idx As Integer
        Dim max As Integer

        If ListData.Items.Count > 0 Then

            max = (ListData.Items.Count - 1)

            For idx = 0 To max

                Grund.DATA(idx + 1).MARK = ListData.Items(idx).Checked
                If Grund.DATA(idx + 1).MARK Then Grund.ANT4 = True

            Next

        End If

        Return (ret)

    End Function

    ''' <summary>
    ''' Fills the list for import. Each import record is compared by name with the database: unknown
    ''' names get "OK" (image 9, checked); names whose stored date value is lower get
    ''' "Aktualisieren" (image 10, checked); all other names are grey, unchecked and get image 11.
    ''' IMPO(...).MARK is set to match each checkbox.
    ''' </summary>
    Private Sub Import_Read()

        Dim idx As Integer
        Dim max As Integer

        Dim Image As String

        On Error Resume Next

        ListData.BeginUpdate()

        ListSelect = True

        ListData.View = CType(Grund.ASet.f4_ListView, View)

        Select Case Grund.ASet.f4_ListView

            Case View.List
                But_View.BackgroundImage = My.Resources.view4_16

            Case View.Details
                But_View.BackgroundImage = My.Resources.view2_16

        End Select

        ListData.Items.Clear()

        ListData.Groups.Clear()

        For idx = 1 To Grund.IMPOAnz

            ' All dots are removed from the import date value before it is compared numerically in
            ' Datensatz_ExistDat, so a value such as "12.34" is compared as 1234.
            If InStr(Grund.IMPO(idx).DAT, ".") > 0 Then
                Grund.IMPO(idx).DAT = Replace(Grund.IMPO(idx).DAT, ".", "")
            End If

            If Datensatz_ExistDat(Grund.IMPO(idx).BEZ, Grund.IMPO(idx).DAT, Grund.IMPO(idx).IsNEW) Then

                ' IsNEW was set by Datensatz_ExistDat: it holds the index of the matching database
                ' record when the import is newer, and 0 otherwise.
                If Grund.IMPO(idx).IsNEW > 0 Then

                    Image = "Aktualisieren ..."

                    Dim PicN As New ListViewItem(New String() {Grund.IMPO(idx).BEZ, Grund.IMPO(idx).GRP, Image}, 10)

                    PicN.Tag = idx

                    PicN.Checked = True

                    Dim ItemX = PicN

                    Grund.IMPO(idx).MARK = True
                    ListData.Items.AddRange(New ListViewItem() {ItemX})

                    max = (max + 1)

                Else

                    Image = "Bereits aktueller vorhanden!"

                    Dim PicN As New ListViewItem(New String() {Grund.IMPO(idx).BEZ, Grund.IMPO(idx).GRP, Image}, 11)

                    PicN.Tag = idx

                    PicN.Checked = False

                    Dim ItemX = PicN

                    Grund.IMPO(idx).MARK = False
                    ItemX.ForeColor = Color.Gray

                    ListData.Items.AddRange(New ListViewItem() {ItemX})

                End If

            Else

                Image = "OK"

                Dim PicN As New ListViewItem(New String() {Grund.IMPO(idx).BEZ, Grund.IMPO(idx).GRP, Image}, 9)

                PicN.Tag = idx

                PicN.Checked = True

                Dim ItemX = PicN

                Grund.IMPO(idx).MARK = True
                ListData.Items.AddRange(New ListViewItem() {ItemX})

                max = (max + 1)

            End If

        Next

        'LISTE FÜLLEN ENDE

        ListData.EndUpdate()

        If ListData.Items.Count > 0 Then
            ' The full-replacement button is offered only in import mode, when both the database
            ' and the import hold records and the import file is not a VCF file.
            If Grund.Form4View = True And Grund.DataSumme > 0 And Grund.IMPOAnz > 0 And Grund.Form4FileImport.ToLower.Contains(".vcf") = False Then But_Ad3.Visible = True
            ListData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.ColumnContent)
            ListData.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)
        End If

        ListSelect = False

        ' max counts only the items checked automatically, that is the new and the newer records;
        ' grey items are not counted.
        If max > 0 Then

            Bez02.Text = max & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."

            But_SET.Enabled = True
            But_Safe.Enabled = True

        Else

            Bez02.Text = "Kein Datensatz ausgewählt ..."

            But_SET.Enabled = False
            But_Safe.Enabled = False

        End If

        On Error GoTo 0
        Exit Sub

    End Sub

    Private Sub Import_Save()

        Dim idx As Integer
        Dim max As Integer

        If ListData.Items.Count > 0 Then

            max = (ListData.Items.Count - 1)

            For idx = 0 To max

                Grund.IMPO(idx + 1).MARK = ListData.Items(idx).Checked
                If Grund.IMPO(idx + 1).MARK Then Grund.ANT4 = True

            Next

            If ListData.Items.Count = ListData.CheckedItems.Count Then Grund.ImportAllItems = True

        End If

        Grund.Ant4All = False

    End Sub

    ''' <summary>
    ''' Finds the first database record whose name matches DateiBez, ignoring case; records with an
    ''' empty name are skipped. On a match it returns True and sets istNEU to that record's index if
    ''' the stored date value is lower than Datum, otherwise to 0. Example: stored "100" and import
    ''' "200" give istNEU = idx. With no match it returns False and istNEU keeps its value.
    ''' </summary>
    Private Function Datensatz_ExistDat(ByVal DateiBez As String,
                                        ByVal Datum As String,
                                        ByRef istNEU As Integer) As Boolean ' Als Übereinstimmung zählt der Dateiname sowie das Datum ...

        Dim ret As Boolean

        On Error Resume Next

        ret = False

        For idx As Integer = 1 To Grund.DataSumme

            If Grund.DATA(idx).BEZ <> "" Then

                If Grund.DATA(idx).BEZ.ToLower = DateiBez.ToLower Then

                    ret = True

                    If CDbl(Grund.DATA(idx).DAT) < CDbl(Datum) Then
                        istNEU = idx
                    Else
                        istNEU = 0
                    End If

                    Exit For

                End If

            End If

        Next

        On Error GoTo 0
        Return ret

    End Function

    ''' <summary>
    ''' Any change of selection in the list slides the legend out if it is shown.
    ''' </summary>
    Private Sub ListData_SelectedIndexChanged(sender As Object, e As EventArgs) _
        Handles ListData.SelectedIndexChanged

        If AniLegBB Then Call Ani_InfoText() '= Blend Infos automatisch aus

    End Sub

    ''' <summary>
    ''' Updates the status after a checkbox click. It is skipped while the list is filled and during
    ''' bulk changes. In import mode, unless this is a multi-VCF import, a grey item is unchecked
    ''' again at once; the event this raises is ignored because ListSelect is already set. In export
    ''' mode the combo then shows the user-selection text.
    ''' </summary>
    Private Sub ListData_ItemChecked(ByVal sender As Object,
                                     ByVal e As ItemCheckedEventArgs) _
        Handles ListData.ItemChecked

        If ListDataRun Then Exit Sub

        If ListSelect = False Then

            Me.Cursor = Cursors.WaitCursor

            Bez02.Text = "Einen Moment bitte ..."

            ListSelect = True

            If Grund.Form4View Then

                If Grund.Form4MultiVCF = False Then
                    If e.Item.ForeColor = Color.Gray Then e.Item.Checked = False
                End If

            Else

                ComboEX.Text = "Auswahl bestimmt Benutzer"

            End If

            ' The checked count is compared with Grund.DataSumme, the number of database records;
            ' when they are equal, the whole-database text is shown.
            Select Case ListData.CheckedItems.Count

                Case 0

                    Bez02.Text = "Kein Datensatz ausgewählt ..."

                    ComboEX.Text = "Kein Datensatz ausgewählt"

                    But_SET.Enabled = False
                    But_Safe.Enabled = False

                Case Grund.DataSumme

                    Bez02.Text = ListData.CheckedItems.Count & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."

                    ComboEX.Text = "Komplette Datenbank"

                    But_SET.Enabled = True
                    But_Safe.Enabled = True

                Case Else

                    Bez02.Text = ListData.CheckedItems.Count & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."

                    ComboEX.Text = "Auswahl bestimmt Benutzer"

                    But_SET.Enabled = True
                    But_Safe.Enabled = True

            End Select

            ListSelect = False

            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Checks the records of the group picked in ComboEX and unchecks all others. The fixed status
    ''' texts are ignored, so only real group paths cause a selection. With CheckUnder checked, a
    ''' prefix match also takes subgroups, so "Kunden" also selects "Kunden\Nord"; without it only
    ''' the exact group is taken. List item idx is matched with Grund.DATA(idx + 1).
    ''' </summary>
    Private Sub ComboEX_SelectedIndexChanged(ByVal sender As Object,
                                             ByVal e As EventArgs) _
        Handles ComboEX.SelectedIndexChanged

        Dim idx As Integer
        Dim max As Integer

        If isStart = False Then Exit Sub

        If ComboEX.Text <> "Auswahl bestimmt Benutzer" And ComboEX.Text <> "Kein Datensatz ausgewählt" And
            ComboEX.Text <> "Komplette Datenbank" And ComboEX.Text <> "Alle Datensätze mit Foto" And ComboEX.Text <> "" Then

            ' With one group path or none there is nothing to choose from, and the checks stay as
            ' they are.
            If ComboEX.Items.Count <= 1 Then Exit Sub

            Me.Cursor = Cursors.WaitCursor

            Bez02.Text = "Einen Moment bitte ..."

            ListSelect = True

            ListData.BeginUpdate()

            If ComboEX.Text = "Komplette Datenbank" Then

                For idx = 0 To (ListData.Items.Count - 1)

                    ListData.Items(idx).Checked = True
                    max = (max + 1)

                Next

                CheckUnder.Visible = False

            Else

                If CheckUnder.Checked Then

                    For idx = 0 To (ListData.Items.Count - 1)

                        If Grund.DATA(idx + 1).GRA.StartsWith(ComboEX.Text) Then

                            ' In photo export a record in the group without a photo stays
                            ' unchecked, but max still counts it; the status below uses
                            ' CheckedItems.Count, not max.
                            If Grund.Form4Export = 8 Then

                                If Grund.DATA(idx + 1).FotoBytes IsNot Nothing Then ListData.Items(idx).Checked = True Else ListData.Items(idx).Checked = False

                            Else

                                ListData.Items(idx).Checked = True

                            End If

                            max = (max + 1)

                        Else
                            ListData.Items(idx).Checked = False

                        End If

                    Next

                Else

                    For idx = 0 To (ListData.Items.Count - 1)

                        If Grund.DATA(idx + 1).GRA = ComboEX.Text Then

                            If Grund.Form4Export = 8 Then

                                If Grund.DATA(idx + 1).FotoBytes IsNot Nothing Then ListData.Items(idx).Checked = True Else ListData.Items(idx).Checked = False

                            Else

                                ListData.Items(idx).Checked = True

                            End If

                            max = (max + 1)

                        Else
                            ListData.Items(idx).Checked = False

                        End If

                    Next

                End If

                ' The subgroup option is shown once a group has been picked, because only then
                ' does it change the result.
                CheckUnder.Visible = True

            End If

            ListData.EndUpdate()

            Select Case ListData.CheckedItems.Count

                Case 0
                    Bez02.Text = "Kein Datensatz ausgewählt ..."
                    But_SET.Enabled = False
                    But_Safe.Enabled = False

                Case Grund.DataSumme
                    Bez02.Text = ListData.CheckedItems.Count & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."
                    But_SET.Enabled = True
                    But_Safe.Enabled = True

                Case Else
                    Bez02.Text = ListData.CheckedItems.Count & " von " & ListData.Items.Count & " Datensätzen ausgewählt ..."
                    But_SET.Enabled = True
                    But_Safe.Enabled = True

            End Select

            ListSelect = False

            ListData.Focus()

            Me.Cursor = Cursors.Default

        End If

    End Sub

    ''' <summary>
    ''' Switches the list between Details and List view and changes the button image to match; the
    ''' new view is saved by FormClosing as f4_ListView. Width -1 sizes the first column to its
    ''' content.
    ''' </summary>
    Private Sub But_View_Click(ByVal sender As Object,
                               ByVal e As EventArgs) _
        Handles But_View.Click

        If ListDataRun Then Exit Sub

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        If AniLegBB Then Call Ani_InfoText() '= Blend Infos automatisch aus

        ListData.BeginUpdate()

        But_SetXor.Enabled = False
        But_SetAll.Enabled = False
        But_View.Enabled = False

        If ListData.View = View.Details Then

            ListData.View = View.List
            But_View.BackgroundImage = My.Resources.view4_16

        Else

            ListData.View = View.Details
            But_View.BackgroundImage = My.Resources.view2_16

        End If

        If ListData.Items.Count > 0 Then

            ListData.Columns.Item(0).Width = -1
            ListData.Columns.Item(1).Width = -5

        End If

        But_SetXor.Enabled = True
        But_SetAll.Enabled = True
        But_View.Enabled = True

        ListData.EndUpdate()

        ListData.Focus()

        Me.Cursor = Cursors.Default

        On Error GoTo 0
        Exit Sub

    End Sub

    ''' <summary>
    ''' Blocks typing, so ComboEX.Text changes only through list selection or through code.
    ''' </summary>
    Private Sub ComboEX_KeyPress(ByVal sender As Object,
                                 ByVal e As KeyPressEventArgs) _
        Handles ComboEX.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' Runs the group selection again so the new subgroup setting takes effect at once.
    ''' </summary>
    Private Sub CheckUnder_CheckedChanged(ByVal sender As Object,
                                          ByVal e As EventArgs) _
        Handles CheckUnder.CheckedChanged

        Call ComboEX_SelectedIndexChanged(ComboEX, e)

    End Sub

    ''' <summary>
    ''' A click anywhere on the legend, its images or its labels slides it out if it is shown.
    ''' </summary>
    Private Sub PanelLeg_Click(sender As Object, e As EventArgs) Handles PanelLeg.Click

        If AniLegBB Then Call Ani_InfoText() '= Blend Infos automatisch aus

    End Sub

    Private Sub PanelLeg_Pic1_Click(sender As Object, e As EventArgs) Handles PanelLeg_Pic1.Click
        Call PanelLeg_Click(PanelLeg, e)
    End Sub

    Private Sub PanelLeg_Pic2_Click(sender As Object, e As EventArgs) Handles PanelLeg_Pic2.Click
        Call PanelLeg_Click(PanelLeg, e)
    End Sub

    Private Sub PanelLeg_Pic3_Click(sender As Object, e As EventArgs) Handles PanelLeg_Pic3.Click
        Call PanelLeg_Click(PanelLeg, e)
    End Sub

    Private Sub PanelLeg_Bez1_Click(sender As Object, e As EventArgs) Handles PanelLeg_Bez1.Click
        Call PanelLeg_Click(PanelLeg, e)
    End Sub

    Private Sub PanelLeg_Bez2_Click(sender As Object, e As EventArgs) Handles PanelLeg_Bez2.Click
        Call PanelLeg_Click(PanelLeg, e)
    End Sub

    Private Sub PanelLeg_Bez3_Click(sender As Object, e As EventArgs) Handles PanelLeg_Bez3.Click
        Call PanelLeg_Click(PanelLeg, e)
    End Sub

    Private Sub LabInfoAni_Click(sender As Object, e As EventArgs) Handles LabInfoAni.Click
        Call PanelLeg_Click(PanelLeg, e)
    End Sub

    Private Sub Bez10_Click(sender As Object, e As EventArgs) Handles Bez10.Click
        Call PanelLeg_Click(PanelLeg, e)
    End Sub

    ''' <summary>
    ''' Slides the legend panel in or out, depending on AniLegBB. Sliding in starts with the panel's
    ''' left edge at the form's width and moves 25 px to the left every 20 ms until the panel's
    ''' right edge meets the right edge of ListData. Sliding out moves 35 px to the right until the
    ''' left edge reaches the form's width. Example: ListData Left 10 and Width 600, panel 200 wide,
    ''' form 800 wide: the target is 410, reached on the 16th step, where 800 - 16*25 = 400 is
    ''' replaced by 410. Await keeps the form responsive during the slide, and AniRun drops calls
    ''' made in the meantime.
    ''' </summary>
    Private Async Sub Ani_InfoText()

        Dim nwidth As Integer

        If AniRun Then Exit Sub

        AniRun = True

        PanelLeg.Top = But_PanelLeg.Height + But_PanelLeg.Top + 4

        If AniLegBB Then

            nwidth = 35
            PanelLeg.Left = ListData.Left + ListData.Width - PanelLeg.Width
            AniLegZZ = PanelLeg.Left
            But_PanelLeg.BackgroundImage = My.Resources.dat_left_info16_full

        Else

            nwidth = 25
            PanelLeg.Left = Me.Width
            AniLegZZ = PanelLeg.Left
            But_PanelLeg.BackgroundImage = My.Resources.dat_right_16
            PanelLeg.Visible = True
            PanelLeg.Focus()

            If Grund.ASet.f7_chkWav Then My.Computer.Audio.Play(My.Resources.wav_popup, AudioPlayMode.Background)

        End If

        Do While True

            If AniLegBB Then

                If AniLegZZ + nwidth < Me.Width Then AniLegZZ = (AniLegZZ + nwidth) Else AniLegZZ = Me.Width
                PanelLeg.Left = AniLegZZ
                ' Sliding out ends with AniLegBB False; the panel stays visible but sits outside
                ' the form.
                If PanelLeg.Left >= Me.Width Then AniLegBB = False : Exit Do '= Stop ...

            Else

                If AniLegZZ - nwidth > ListData.Left + ListData.Width - PanelLeg.Width Then AniLegZZ = (AniLegZZ - nwidth) Else AniLegZZ = (ListData.Left + ListData.Width - PanelLeg.Width)
                PanelLeg.Left = AniLegZZ
                ' Sliding in ends with AniLegBB True, so the next list click, button press or
                ' legend click slides the panel out again.
                If PanelLeg.Left <= ListData.Left + ListData.Width - PanelLeg.Width Then AniLegBB = True : Exit Do '= Stop ...

            End If

            ' Warten ...

            Await Task.Delay(20)

            Me.Validate()

        Loop

        AniRun = False

        Exit Sub

    End Sub

End Class
