' Keeps the group list's two sort context menus and its sort caption label in step with the
' current sort state, and turns date text into sortable keys. ListGrpAll_Menu reads the shared
' fields ListGrpSort (the column index) and ListGrpSortAZ (descending when True), the dark-mode
' setting and the filter toolbar text. From these it sets the captions, mark images and enabled
' states of the G and P menu entries and the text and position of GrpBezSort. It copies captions
' from ListGrpAll's column headers, so those headers must be in place before it runs.
' ListGrpAll_Load_FeldDate stands apart and maps day.month.year text, optionally with a time, to a
' fixed 12-digit key.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds both menus from scratch on every call, so it can run after any change of sort
    ''' column, direction, theme or filter without leftover marks from earlier calls.
    ''' </summary>
    Private Sub ListGrpAll_Menu()

        ' Only the entries for columns 0 and 7 are offered. The other eleven stay hidden but still
        ' get captions and a reset below, so showing one later needs only its Visible flag.
        ContextG_Sort00.Visible = True
        ContextG_Sort01.Visible = False
        ContextG_Sort02.Visible = False
        ContextG_Sort03.Visible = False
        ContextG_Sort04.Visible = False
        ContextG_Sort05.Visible = False
        ContextG_Sort06.Visible = False
        ContextG_Sort07.Visible = True
        ContextG_Sort08.Visible = False
        ContextG_Sort09.Visible = False
        ContextG_Sort10.Visible = False
        ContextG_Sort11.Visible = False
        ContextG_Sort12.Visible = False
        ' Captions mirror ListGrpAll's headers with every trailing colon removed, so "Name:"
        ' becomes "Name". ListGrpAll must have at least 13 columns (indexes 0 to 12) or these
        ' lookups fail.
        ContextG_Sort00.Text = ListGrpAll.Columns(0).Text.TrimEnd(":")
        ContextG_Sort01.Text = ListGrpAll.Columns(1).Text.TrimEnd(":")
        ContextG_Sort02.Text = ListGrpAll.Columns(2).Text.TrimEnd(":")
        ContextG_Sort03.Text = ListGrpAll.Columns(3).Text.TrimEnd(":")
        ContextG_Sort04.Text = ListGrpAll.Columns(4).Text.TrimEnd(":")
        ContextG_Sort05.Text = ListGrpAll.Columns(5).Text.TrimEnd(":")
        ContextG_Sort06.Text = ListGrpAll.Columns(6).Text.TrimEnd(":")
        ContextG_Sort07.Text = ListGrpAll.Columns(7).Text.TrimEnd(":")
        ContextG_Sort08.Text = ListGrpAll.Columns(8).Text.TrimEnd(":")
        ContextG_Sort09.Text = ListGrpAll.Columns(9).Text.TrimEnd(":")
        ContextG_Sort10.Text = ListGrpAll.Columns(10).Text.TrimEnd(":")
        ContextG_Sort11.Text = ListGrpAll.Columns(11).Text.TrimEnd(":")
        ContextG_Sort12.Text = ListGrpAll.Columns(12).Text.TrimEnd(":")
        'diese Checked-Werte werden nix mit OwnerDraw bzw. den Aktionen, die daraus folgen
        ContextG_Sort00.Checked = False
        ContextG_Sort01.Checked = False
        ContextG_Sort02.Checked = False
        ContextG_Sort03.Checked = False
        ContextG_Sort04.Checked = False
        ContextG_Sort05.Checked = False
        ContextG_Sort06.Checked = False
        ContextG_Sort07.Checked = False
        ContextG_Sort08.Checked = False
        ContextG_Sort09.Checked = False
        ContextG_Sort10.Checked = False
        ContextG_Sort11.Checked = False
        ContextG_Sort12.Checked = False
        ' The active sort is shown by an image rather than by Checked. All images are cleared here
        ' and exactly one column entry is marked again below.
        ContextG_Sort00.Image = Nothing
        ContextG_Sort01.Image = Nothing
        ContextG_Sort02.Image = Nothing
        ContextG_Sort03.Image = Nothing
        ContextG_Sort04.Image = Nothing
        ContextG_Sort05.Image = Nothing
        ContextG_Sort06.Image = Nothing
        ContextG_Sort07.Image = Nothing
        ContextG_Sort08.Image = Nothing
        ContextG_Sort09.Image = Nothing
        ContextG_Sort10.Image = Nothing
        ContextG_Sort11.Image = Nothing
        ContextG_Sort12.Image = Nothing

        ' The P menu repeats the G menu step for step (visibility, captions from the same headers,
        ' reset), so both always show the same state.
        ContextP_Sort00.Visible = True
        ContextP_Sort01.Visible = False
        ContextP_Sort02.Visible = False
        ContextP_Sort03.Visible = False
        ContextP_Sort04.Visible = False
        ContextP_Sort05.Visible = False
        ContextP_Sort06.Visible = False
        ContextP_Sort07.Visible = True
        ContextP_Sort08.Visible = False
        ContextP_Sort09.Visible = False
        ContextP_Sort10.Visible = False
        ContextP_Sort11.Visible = False
        ContextP_Sort12.Visible = False
        ContextP_Sort00.Text = ListGrpAll.Columns(0).Text.TrimEnd(":")
        ContextP_Sort01.Text = ListGrpAll.Columns(1).Text.TrimEnd(":")
        ContextP_Sort02.Text = ListGrpAll.Columns(2).Text.TrimEnd(":")
        ContextP_Sort03.Text = ListGrpAll.Columns(3).Text.TrimEnd(":")
        ContextP_Sort04.Text = ListGrpAll.Columns(4).Text.TrimEnd(":")
        ContextP_Sort05.Text = ListGrpAll.Columns(5).Text.TrimEnd(":")
        ContextP_Sort06.Text = ListGrpAll.Columns(6).Text.TrimEnd(":")
        ContextP_Sort07.Text = ListGrpAll.Columns(7).Text.TrimEnd(":")
        ContextP_Sort08.Text = ListGrpAll.Columns(8).Text.TrimEnd(":")
        ContextP_Sort09.Text = ListGrpAll.Columns(9).Text.TrimEnd(":")
        ContextP_Sort10.Text = ListGrpAll.Columns(10).Text.TrimEnd(":")
        ContextP_Sort11.Text = ListGrpAll.Columns(11).Text.TrimEnd(":")
        ContextP_Sort12.Text = ListGrpAll.Columns(12).Text.TrimEnd(":")
        'diese Checked-Werte werden nix mit OwnerDraw bzw. den Aktionen, die daraus folgen
        ContextP_Sort00.Checked = False
        ContextP_Sort01.Checked = False
        ContextP_Sort02.Checked = False
        ContextP_Sort03.Checked = False
        ContextP_Sort04.Checked = False
        ContextP_Sort05.Checked = False
        ContextP_Sort06.Checked = False
        ContextP_Sort07.Checked = False
        ContextP_Sort08.Checked = False
        ContextP_Sort09.Checked = False
        ContextP_Sort10.Checked = False
        ContextP_Sort11.Checked = False
        ContextP_Sort12.Checked = False
        ContextP_Sort00.Image = Nothing
        ContextP_Sort01.Image = Nothing
        ContextP_Sort02.Image = Nothing
        ContextP_Sort03.Image = Nothing
        ContextP_Sort04.Image = Nothing
        ContextP_Sort05.Image = Nothing
        ContextP_Sort06.Image = Nothing
        ContextP_Sort07.Image = Nothing
        ContextP_Sort08.Image = Nothing
        ContextP_Sort09.Image = Nothing
        ContextP_Sort10.Image = Nothing
        ContextP_Sort11.Image = Nothing
        ContextP_Sort12.Image = Nothing

        Dim YesCheck As Image
        ' Cleared first, so a ListGrpSort value with no matching Case leaves the label's column
        ' part empty and no column entry marked. The direction text is still added below.
        GrpBezSort.Text = ""
        ' The mark image follows the dark-mode setting so it stays visible on either theme.
        If ASet.f1_DarkMode Then YesCheck = My.Resources.yescheck_dark Else YesCheck = My.Resources.yescheck_white

        ' Marks the active column in both menus and copies its caption into the label. For
        ' example, ListGrpSort = 7 marks both Sort07 entries and takes column 7's header text.
        Select Case ListGrpSort
            Case 0
                ContextG_Sort00.Image = YesCheck
                ContextP_Sort00.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort00.Text
            Case 1
                ContextG_Sort01.Image = YesCheck
                ContextP_Sort01.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort01.Text
            Case 2
                ContextG_Sort02.Image = YesCheck
                ContextP_Sort02.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort02.Text
            Case 3
                ContextG_Sort03.Image = YesCheck
                ContextP_Sort03.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort03.Text
            Case 4
                ContextG_Sort04.Image = YesCheck
                ContextP_Sort04.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort04.Text
            Case 5
                ContextG_Sort05.Image = YesCheck
                ContextP_Sort05.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort05.Text
            Case 6
                ContextG_Sort06.Image = YesCheck
                ContextP_Sort06.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort06.Text
            Case 7
                ContextG_Sort07.Image = YesCheck
                ContextP_Sort07.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort07.Text
            Case 8
                ContextG_Sort08.Image = YesCheck
                ContextP_Sort08.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort08.Text
            Case 9
                ContextG_Sort09.Image = YesCheck
                ContextP_Sort09.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort09.Text
            Case 11
                ContextG_Sort11.Image = YesCheck
                ContextP_Sort11.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort11.Text
            Case 12
                ContextG_Sort12.Image = YesCheck
                ContextP_Sort12.Image = YesCheck
                GrpBezSort.Text = ContextG_Sort12.Text
        End Select
        ' Only column 0 also gets a letter range, "(Z-A)" or "(A-Z)". Other columns get just the
        ' direction word. For column 0 ascending with header "Name:", the label becomes
        ' "Sortierung nach " & ANF & "Name" & ANF & ", " & ANF & "Aufsteigend" & ANF & " (A-Z)".
        If ListGrpSortAZ Then
            If ListGrpSort = 0 Then
                GrpBezSort.Text = "Sortierung nach " & ANF & GrpBezSort.Text & ANF & ", " & ANF & "Absteigend" & ANF & " (Z-A)"
            Else
                GrpBezSort.Text = "Sortierung nach " & ANF & GrpBezSort.Text & ANF & ", " & ANF & "Absteigend" & ANF
            End If

            ' T1 is the ascending entry and T2 the descending one. In each menu exactly one of the
            ' two carries the mark.
            ContextP_SortT1.Image = Nothing
            ContextP_SortT2.Image = YesCheck
            ContextG_SortT1.Image = Nothing
            ContextG_SortT2.Image = YesCheck

        Else
            If ListGrpSort = 0 Then
                GrpBezSort.Text = "Sortierung nach " & ANF & GrpBezSort.Text & ANF & ", " & ANF & "Aufsteigend" & ANF & " (A-Z)"
            Else
                GrpBezSort.Text = "Sortierung nach " & ANF & GrpBezSort.Text & ANF & ", " & ANF & "Aufsteigend" & ANF
            End If
            ContextP_SortT1.Image = YesCheck
            ContextP_SortT2.Image = Nothing
            ContextG_SortT1.Image = YesCheck
            ContextG_SortT2.Image = Nothing
        End If
        ' Any filter text other than "Deaktiviert" counts as active. This runs after the sort text
        ' is complete, so the prefix lands in front of the finished description.
        If ToolV_CoFilter.Text <> "Deaktiviert" Then GrpBezSort.Text = "Filter: Aktiv! " & GrpBezSort.Text

        ' The Default entries are disabled only when sorting by column 0 ascending and are enabled
        ' in every other state.
        If ListGrpSort = 0 And ListGrpSortAZ = False Then
            ContextG_Default.Enabled = False
            ContextP_Default.Enabled = False
        Else
            ContextG_Default.Enabled = True
            ContextP_Default.Enabled = True
        End If
        ' Aligns the label's top with GRPBez01 and puts its right edge 4 pixels inside
        ' ListGrpAll's right edge, using the label's current Width. With the list at Left 10 and
        ' Width 500 and a label Width of 200, Left becomes 306.
        GrpBezSort.Top = GRPBez01.Top
        GrpBezSort.Left = ListGrpAll.Left + ListGrpAll.Width - GrpBezSort.Width - 4
        GrpBezSort.Visible = True
    End Sub

    ''' <summary>
    ''' Turns day.month.year text, with or without " - hh:mm", into a 12-character key yyyyMMddhhmm
    ''' whose text order matches time order. Date-only values get "0000", so they sort as midnight.
    ''' Empty or unrecognised input returns "".
    ''' </summary>
    Private Function ListGrpAll_Load_FeldDate(AFeld As String) As String
        If AFeld <> "" Then
            Select Case AFeld.Length
                Case 10 'Date + "0000" JJJJMMDD0000
                    ' Only the separator positions are checked, and the digits are copied as they
                    ' stand. Mid is 1-based: characters 1-2 are the day, 4-5 the month and 7-10
                    ' the year.
                    If Mid(AFeld, 3, 1) = "." And Mid(AFeld, 6, 1) = "." Then
                        'dd.MM.yyyy
                        ListGrpAll_Load_FeldDate = Mid(AFeld, 7, 4) & Mid(AFeld, 4, 2) & Mid(AFeld, 1, 2) & "0000"
                    Else
                        ListGrpAll_Load_FeldDate = ""
                    End If
                Case 18 'DatumUhrzeit JJJJMMDDHHNN
                    ' In "dd.MM.yyyy - hh:mm" the dash is character 12 and the colon is character
                    ' 16. Mid(AFeld, 14, 5) takes "hh:mm", and removing the colon leaves "hhmm"
                    ' after the reordered date.
                    If Mid(AFeld, 16, 1) = ":" And Mid(AFeld, 12, 1) = "-" Then
                        'dd.MM.yyyy - hh:mm
                        ListGrpAll_Load_FeldDate = Mid(AFeld, 7, 4) & Mid(AFeld, 4, 2) & Mid(AFeld, 1, 2) & Replace(Mid(AFeld, 14, 5), ":", "")
                    Else
                        ListGrpAll_Load_FeldDate = ""
                    End If
                ' Any other length falls through to "". This includes a single-digit day such as
                ' "5.03.yyyy" (9 characters) and a time with seconds.
                Case Else
                    ListGrpAll_Load_FeldDate = ""
            End Select
        Else
            ListGrpAll_Load_FeldDate = ""
        End If
    End Function

End Class
