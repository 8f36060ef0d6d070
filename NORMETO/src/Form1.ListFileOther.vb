' Appends the rows of one record DATA(ID) to the ListFile list view. ListFile_Load_Other builds
' the "Sonstiges" block (birth name, birthplace, birthday with weekday, age, zodiac sign, death
' date, gender) and also sets the gender icon GSP and the caption FotoYear under the photo.
' ListFile_Load_ZusatzA builds the "Zusatz-A" block from Feld1 to Feld6. Each method first checks
' whether there is anything to show. If so, it adds a coloured group title row when DataSumme > 0,
' then one three-column row (block label, field label, value) per non-empty field. Both run under
' On Error Resume Next, so a failing statement is skipped and the remaining rows are still added.
Imports System.IO.IsolatedStorage
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.Security.Principal
Imports System.Drawing.Drawing2D
Imports NORMETO.CodeProject

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the "Sonstiges" block for record ID. Its rows are wrapped in
    ''' ListFile_FeldVor/ListFile_FeldNach calls for slots 19 and 20, so user fields assigned to
    ''' those slots appear around the birthday group and the death/gender group.
    ''' </summary>
    Private Sub ListFile_Load_Other(ID As Integer)
        Dim A As Integer
        ' A bad date in CDate or Get_ExactAge only drops the affected statement instead of
        ' aborting the whole list build.
        On Error Resume Next

        Dim B As Integer
        Dim StrA As String = ""
        Dim StrB As String = ""

        ' Clears the icon left by the previously shown record. It is only set again further down
        ' when the gender row is actually added.
        GSP.Image = Nothing
        GSP.Visible = False '28.01.2024

        ' B is the total text length of the block's own fields. Example: only Geburtstag
        ' "01.02.1950" filled gives B = 10, so the block is shown.
        B = 0
        If ASet.f7_chkGS Then
            ' Geschlecht counts only when gender display is enabled; otherwise a record with just
            ' a gender would produce an empty block.
            B = DATA(ID).Geburtstag.Length + DATA(ID).Geburtsname.Length + DATA(ID).TodesTag.Length + DATA(ID).Geburtsort.Length + DATA(ID).Geschlecht.Length
        Else
            B = DATA(ID).Geburtstag.Length + DATA(ID).Geburtsname.Length + DATA(ID).TodesTag.Length + DATA(ID).Geburtsort.Length
        End If

        ' Counts user fields whose slot setting is 19 or 20 (the only integers between 18 and 21)
        ' and which hold a value. These are the same slot numbers passed to
        ' ListFile_FeldVor/FeldNach below. A starts at 0 as an Integer default.
        If (DataFeldSet1 > 18) And (DataFeldSet1 < 21) And (DATA(ID).Feld1 <> "") Then A += 1
        If (DataFeldSet2 > 18) And (DataFeldSet2 < 21) And (DATA(ID).Feld2 <> "") Then A += 1
        If (DataFeldSet3 > 18) And (DataFeldSet3 < 21) And (DATA(ID).Feld3 <> "") Then A += 1
        If (DataFeldSet4 > 18) And (DataFeldSet4 < 21) And (DATA(ID).Feld4 <> "") Then A += 1
        If (DataFeldSet5 > 18) And (DataFeldSet5 < 21) And (DATA(ID).Feld5 <> "") Then A += 1
        If (DataFeldSet6 > 18) And (DataFeldSet6 < 21) And (DATA(ID).Feld6 <> "") Then A += 1
        If (DataFeldSet7 > 18) And (DataFeldSet7 < 21) And (DATA(ID).Feld7 <> "") Then A += 1
        If (DataFeldSet8 > 18) And (DataFeldSet8 < 21) And (DATA(ID).Feld8 <> "") Then A += 1
        If (DataFeldSet9 > 18) And (DataFeldSet9 < 21) And (DATA(ID).Feld9 <> "") Then A += 1
        If (DataFeldSet10 > 18) And (DataFeldSet10 < 21) And (DATA(ID).Feld10 <> "") Then A += 1
        If (DataFeldSet11 > 18) And (DataFeldSet11 < 21) And (DATA(ID).Feld11 <> "") Then A += 1
        If (DataFeldSet12 > 18) And (DataFeldSet12 < 21) And (DATA(ID).Feld12 <> "") Then A += 1


        ' Forces the block on when only slot-19/20 user fields have content, even though all
        ' built-in fields here are empty.
        If A > 0 Then
            B = 1 'Unbedingt stehen lassen
        End If

        If B > 0 Then
            'Sonstiges Feld
            Dim Smb As Integer
            ' The group title row is only added when DataSumme is positive. The field rows below
            ' are added either way.
            If DataSumme > 0 Then
                'Gruppentitel
                If ASet.f7_chkSymReg2 Then
                    ' Image index 6 of the list view's image list marks this block when register
                    ' symbols are enabled; index 0 is used otherwise.
                    Smb = 6
                Else
                    Smb = 0
                End If
                ' The title row is created without a group and carries the "Sonstiges" tag, unlike
                ' the field rows, which get their own tags.
                Dim lvi As New ListViewItem(New String() {"Sonstiges:", "", ""}, Smb)
                lvi.Tag = "Sonstiges"
                ' Without this, ListView would draw every subitem with the item's own colours and
                ' ignore the per-column colours set below.
                lvi.UseItemStyleForSubItems = False
                With lvi
                    ' Register colouring gives the title row a grey band: dark grey in dark mode,
                    ' WhiteSmoke otherwise. When disabled, the band blends into the list
                    ' background.
                    If ASet.f7_chkColorReg Then
                        If ASet.f1_DarkMode Then
                            .SubItems(0).BackColor = Color.FromArgb(90, 90, 90)
                            .SubItems(1).BackColor = Color.FromArgb(90, 90, 90)
                            .SubItems(2).BackColor = Color.FromArgb(90, 90, 90)
                        Else
                            .SubItems(0).BackColor = System.Drawing.Color.WhiteSmoke
                            .SubItems(1).BackColor = System.Drawing.Color.WhiteSmoke
                            .SubItems(2).BackColor = System.Drawing.Color.WhiteSmoke
                        End If
                    Else
                        .SubItems(0).BackColor = ListFile.BackColor
                        .SubItems(1).BackColor = ListFile.BackColor
                        .SubItems(2).BackColor = ListFile.BackColor
                    End If

                    .SubItems(0).ForeColor = ASet.f7_Color2
                    .SubItems(1).ForeColor = ASet.f7_Color2
                    .SubItems(2).ForeColor = ASet.f7_Color2
                End With
                ListFile.Items.AddRange(New ListViewItem() {lvi})
            End If
            '#######################################################################################################################
            'Datenzeilen vor einfügen
            ListFile_FeldVor(19, ID)

            If DATA(ID).Geburtsname <> "" Then
                ' Field rows use colour 0 for the block label, 4 for the field label and 5 for the
                ' value. Every row in both methods follows this scheme.
                Dim lvi As New ListViewItem(New String() {"Sonstiges:", "Geburtsname:", DATA(ID).Geburtsname}, 0, ListFile.Groups("Sonstiges"))
                lvi.Tag = "Geburtsname"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {lvi})
            End If

            If DATA(ID).Geburtsort <> "" Then
                Dim lvi As New ListViewItem(New String() {"Sonstiges:", "Geburtsort:", DATA(ID).Geburtsort}, 0, ListFile.Groups("Sonstiges"))
                lvi.Tag = "Geburtsort"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {lvi})
            End If

            If DATA(ID).Geburtstag <> "" Then
                Dim lvi As ListViewItem
                ' With vbSunday as first day, Weekday returns 1 for Sunday through 7 for Saturday.
                ' Example: 01.01.2000 gives 7, which is "Samstag". If CDate fails, the error is
                ' skipped, no Case matches and wt stays empty.
                Dim Wtag As Integer = Weekday(CDate(DATA(ID).Geburtstag), vbSunday)
                Dim wt As String = ""
                Select Case Wtag
                    Case 1
                        wt = "Sonntag"
                    Case 2
                        wt = "Montag"
                    Case 3
                        wt = "Dienstag"
                    Case 4
                        wt = "Mittwoch"
                    Case 5
                        wt = "Donnerstag"
                    Case 6
                        wt = "Freitag"
                    Case 7
                        wt = "Samstag"
                End Select
                ' The value column shows the stored date text followed by the weekday, e.g.
                ' "01.01.2000, Samstag".
                lvi = New ListViewItem(New String() {"Sonstiges:", "Geburtstag:", DATA(ID).Geburtstag & ", " & wt}, 0, ListFile.Groups("Sonstiges"))
                lvi.Tag = "Geburtstag"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {lvi})
                '#######################################################
                'Alter errechnen

                StrA = Get_ExactAge(DATA(ID).Geburtstag, DATA(ID).TodesTag)
                ' StrA (age up to TodesTag) is computed before this check because the photo
                ' caption further down also needs it when only the zodiac option is on.
                If ASet.f7_chkAge Then
                    Dim StrAa As String = ""
                    ' StrAa is the age counted to today.
                    StrAa = Get_ExactAge(DATA(ID).Geburtstag, Now)
                    ' When it differs from StrA and the death-year option is set, it is shown in
                    ' parentheses. Otherwise it is dropped. Example: StrA "80", StrAa "95" gives
                    ' "80 (95) Jahre".
                    If StrA <> StrAa And ASet.f7_DeathYear Then StrAa = " (" & StrAa & ")" Else StrAa = ""
                    ' An empty or "0" age suppresses the row.
                    If StrA <> "" And StrA <> "0" Then
                        lvi = New ListViewItem(New String() {"Sonstiges:", "Alter:", StrA & StrAa & " Jahre"}, 0, ListFile.Groups("Sonstiges"))
                        ' Age and zodiac rows reuse the "Geburtstag" tag, so code that keys on the
                        ' tag treats them like the birthday row.
                        lvi.Tag = "Geburtstag"
                        lvi.UseItemStyleForSubItems = False
                        With lvi
                            .SubItems(0).ForeColor = ASet.f7_Color0
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color5
                        End With
                        ListFile.Items.AddRange(New ListViewItem() {lvi})
                    End If
                End If

                '#######################################################
                'Sternzeichen ermitteln
                If ASet.f7_chkStern Then
                    ' StrB is only filled here. The caption code below reads it only when the same
                    ' f7_chkStern option is set.
                    StrB = GetSternZ(DATA(ID).Geburtstag)
                    If StrB <> "" Then
                        lvi = New ListViewItem(New String() {"Sonstiges:", "Sternzeichen:", StrB}, 0, ListFile.Groups("Sonstiges"))
                        lvi.Tag = "Geburtstag"
                        lvi.UseItemStyleForSubItems = False
                        With lvi
                            .SubItems(0).ForeColor = ASet.f7_Color0
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color5
                        End With
                        ListFile.Items.AddRange(New ListViewItem() {lvi})

                    End If
                End If
                '# 08.02.2024
                'Alter und/oder Sternzeichen unter dem Foto
                If ASet.f7_chkAge Or ASet.f7_chkStern Then '02.02.2024
                    ' The caption under the photo needs a valid age even when only the zodiac sign
                    ' is to be shown, and it needs stored photo bytes.
                    If StrA <> "" And StrA <> "0" Then
                        If DATA(ID).FotoBytes IsNot Nothing Then
                            Dim AA As String = ""
                            If ASet.f7_chkAge Then
                                AA = StrA
                                Dim AB As String = Get_ExactAge(DATA(ID).Geburtstag, Now)
                                ' Same parentheses rule as the list row: the age to today is
                                ' appended only when it differs and the death-year option is set.
                                If AA <> AB And ASet.f7_DeathYear Then AA = AA & " (" & AB & ")"
                            End If

                            If ASet.f7_chkStern Then '02.02.2024
                                ' With the zodiac on, the parts are joined by " - " and "Jahre" is
                                ' left out. Example: "80 (95)" plus the sign gives "80 (95) - "
                                ' followed by the sign.
                                If AA = "" Then AA = StrB Else AA = AA & " - " & StrB
                            Else
                                If ASet.f7_chkAge Then AA = AA & " Jahre"
                            End If
                            '01.02.2024 #######################################
                            If DATA(ID).TodesTag <> "" Then AA = "† " & AA
                            '####################################################
                            FotoYear.Text = AA
                            ' Places the caption directly beneath FotoBox with the same width. It
                            ' therefore follows the photo's current position and size.
                            FotoYear.Left = FotoBox.Left
                            FotoYear.Top = FotoBox.Top + FotoBox.Height
                            FotoYear.Width = FotoBox.Width
                            FotoYear.Visible = True '28.01.2024
                        End If
                    End If
                End If
            End If

            ' Closes slot 19 before the death/gender rows, which are wrapped in slot 20.
            ListFile_FeldNach(19, ID) '29.01.2024

            '#######################################################################################################################
            '#######################################################################################################################
            'Datenzeilen nach einfügen

            ListFile_FeldVor(20, ID)

            'Verstorben †:
            If DATA(ID).TodesTag <> "" Then
                ' The death date is shown as stored text. Its presence also puts the "† " prefix
                ' on the photo caption above.
                Dim lvi As New ListViewItem(New String() {"Sonstiges:", "Verstorben †:", DATA(ID).TodesTag}, 0, ListFile.Groups("Sonstiges"))
                lvi.Tag = "Todestag"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {lvi})
            End If

            '23.01.2024 GS-Platzhalter
            If ASet.f7_chkGS And DATA(ID).Geschlecht <> "" Then
                Dim lvi As New ListViewItem(New String() {"Sonstiges:", "Geschlecht:", DATA(ID).Geschlecht}, 0, ListFile.Groups("Sonstiges"))
                lvi.Tag = "Geschlecht"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {lvi})

                ' Dark mode uses the resource images ending in 2, light mode those ending in 1.
                If ASet.f1_DarkMode Then
                    ' Only the exact texts "Männlich", "Weiblich" and "Divers" get an icon. Any
                    ' other value shows the row but no image.
                    Select Case DATA(ID).Geschlecht
                        Case "Männlich"
                            GSP.Image = My.Resources.gsm2
                        Case "Weiblich"
                            GSP.Image = My.Resources.gsw2
                        Case "Divers"
                            GSP.Image = My.Resources.gsi2
                        Case Else
                            GSP.Image = Nothing
                    End Select
                Else
                    Select Case DATA(ID).Geschlecht
                        Case "Männlich"
                            GSP.Image = My.Resources.gsm1
                        Case "Weiblich"
                            GSP.Image = My.Resources.gsw1
                        Case "Divers"
                            GSP.Image = My.Resources.gsi1
                        Case Else
                            GSP.Image = Nothing
                    End Select
                End If
                If DATA(ID).Geschlecht <> "" Then
                    GSP.Visible = ASet.f7_chkGS
                Else
                    GSP.Visible = False
                End If
            Else
                ' Hides the icon for records without gender or when the option is off, so no stale
                ' image remains.
                GSP.Image = Nothing
                GSP.Visible = False
            End If

            '#######################################################################################################################

            ListFile_FeldNach(20, ID) '29.01.2024

        End If

        ' Turns the error handler off again before returning.
        On Error GoTo 0
    End Sub


    ''' <summary>
    ''' Builds the "Zusatz-A" block from Feld1 to Feld6. It uses labels DataFeldBez1 to DataFeldBez6
    ''' and a block name that can be customised.
    ''' </summary>
    Private Sub ListFile_Load_ZusatzA(ID As Integer)
        On Error Resume Next
        ' Only Feld6 is normalised here. A Nothing there would otherwise make the length sum below
        ' fail.
        If DATA(ID).Feld6 = Nothing Then DATA(ID).Feld6 = ""

        ' The block is built only if at least one of the six fields has text. Example: lengths
        ' 0,0,5,0,0,0 give A = 5.
        Dim A As Integer = DATA(ID).Feld1.Length + DATA(ID).Feld2.Length + DATA(ID).Feld3.Length + DATA(ID).Feld4.Length + DATA(ID).Feld5.Length + DATA(ID).Feld6.Length
        If A > 0 Then

            Dim RG As String
            ' The block label comes from DataRegNameA, falling back to "Zusatz-A:". Example:
            ' "Kontakt" becomes "Kontakt:" on the next line, while a name already containing ":"
            ' is kept unchanged.
            If DataRegNameA <> "" Then RG = DataRegNameA Else RG = "Zusatz-A:"
            If RG.Contains(":") = False Then RG = RG & ":"
            Dim Smb As Integer
            If DataSumme > 0 Then
                'Gruppentitel
                If ASet.f7_chkSymReg2 Then
                    ' Image index 7 marks this block when register symbols are enabled.
                    Smb = 7
                Else
                    Smb = 0
                End If
                ' The title row shows the resolved label RG, but its tag stays "Zusatz-A" whatever
                ' the user named the block.
                Dim lvi As New ListViewItem(New String() {RG, "", ""}, Smb)
                lvi.Tag = "Zusatz-A"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    If ASet.f7_chkColorReg Then
                        If ASet.f1_DarkMode Then
                            .SubItems(0).BackColor = Color.FromArgb(90, 90, 90)
                            .SubItems(1).BackColor = Color.FromArgb(90, 90, 90)
                            .SubItems(2).BackColor = Color.FromArgb(90, 90, 90)
                        Else
                            .SubItems(0).BackColor = System.Drawing.Color.WhiteSmoke
                            .SubItems(1).BackColor = System.Drawing.Color.WhiteSmoke
                            .SubItems(2).BackColor = System.Drawing.Color.WhiteSmoke
                        End If
                    Else
                        .SubItems(0).BackColor = ListFile.BackColor
                        .SubItems(1).BackColor = ListFile.BackColor
                        .SubItems(2).BackColor = ListFile.BackColor
                    End If
                    .SubItems(0).ForeColor = ASet.f7_Color2
                    .SubItems(1).ForeColor = ASet.f7_Color2
                    .SubItems(2).ForeColor = ASet.f7_Color2
                End With
                ListFile.Items.AddRange(New ListViewItem() {lvi})
            End If

            If DATA(ID).Feld1 <> "" Then
                ' Column 1 takes the user-defined label for Feld1. The row joins the "Zusatz-A"
                ' group and is tagged with the field name.
                Dim lvi As New ListViewItem(New String() {RG, DataFeldBez1, DATA(ID).Feld1}, 0, ListFile.Groups("Zusatz-A"))
                lvi.Tag = "Feld1"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                    ' The item is added before the link check. Because the same object is
                    ' recoloured afterwards, the list shows the final colours.
                    ListFile.Items.AddRange(New ListViewItem() {lvi})

                    ' When f7_chkClient is on, values that Intern_WebCheck or Intern_eMailCheck
                    ' accept get colour 7 in the value column, which sets them apart from plain
                    ' text.
                    If ASet.f7_chkClient Then
                        If Intern_WebCheck(DATA(ID).Feld1) Or Intern_eMailCheck(DATA(ID).Feld1) Then
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color7
                        End If
                    End If
                End With
            End If

            If DATA(ID).Feld2 <> "" Then
                ' Feld2 to Feld6 repeat the Feld1 pattern with their own label, value and tag.
                Dim lvi As New ListViewItem(New String() {RG, DataFeldBez2, DATA(ID).Feld2}, 0, ListFile.Groups("Zusatz-A"))
                lvi.Tag = "Feld2"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                    ListFile.Items.AddRange(New ListViewItem() {lvi})

                    If ASet.f7_chkClient Then
                        If Intern_WebCheck(DATA(ID).Feld2) Or Intern_eMailCheck(DATA(ID).Feld2) Then
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color7
                        End If
                    End If
                End With
            End If

            If DATA(ID).Feld3 <> "" Then
                Dim lvi As New ListViewItem(New String() {RG, DataFeldBez3, DATA(ID).Feld3}, 0, ListFile.Groups("Zusatz-A"))
                lvi.Tag = "Feld3"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                    ListFile.Items.AddRange(New ListViewItem() {lvi})

                    If ASet.f7_chkClient Then
                        If Intern_WebCheck(DATA(ID).Feld3) Or Intern_eMailCheck(DATA(ID).Feld3) Then
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color7
                        End If
                    End If
                End With
            End If

            If DATA(ID).Feld4 <> "" Then
                Dim lvi As New ListViewItem(New String() {RG, DataFeldBez4, DATA(ID).Feld4}, 0, ListFile.Groups("Zusatz-A"))
                lvi.Tag = "Feld4"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                    ListFile.Items.AddRange(New ListViewItem() {lvi})

                    If ASet.f7_chkClient Then
                        If Intern_WebCheck(DATA(ID).Feld4) Or Intern_eMailCheck(DATA(ID).Feld4) Then
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color7
                        End If
                    End If
                End With
            End If

            If DATA(ID).Feld5 <> "" Then
                Dim lvi As New ListViewItem(New String() {RG, DataFeldBez5, DATA(ID).Feld5}, 0, ListFile.Groups("Zusatz-A"))
                lvi.Tag = "Feld5"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                    ListFile.Items.AddRange(New ListViewItem() {lvi})

                    If ASet.f7_chkClient Then
                        If Intern_WebCheck(DATA(ID).Feld5) Or Intern_eMailCheck(DATA(ID).Feld5) Then
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color7
                        End If
                    End If
                End With
            End If

            If DATA(ID).Feld6 <> "" Then
                Dim lvi As New ListViewItem(New String() {RG, DataFeldBez6, DATA(ID).Feld6}, 0, ListFile.Groups("Zusatz-A"))
                lvi.Tag = "Feld6"
                lvi.UseItemStyleForSubItems = False
                With lvi
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                    ListFile.Items.AddRange(New ListViewItem() {lvi})
                    If ASet.f7_chkClient Then
                        If Intern_WebCheck(DATA(ID).Feld6) Or Intern_eMailCheck(DATA(ID).Feld6) Then
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color7
                        End If
                    End If
                End With
            End If
        End If
        ' Turns the error handler off again before returning.
        On Error GoTo 0
    End Sub

End Class
