' Fills the ListFile list view with rows for the extra fields of record DATA(ID) and lays out the
' InfoBox note pane beneath it. The two Zusatz loaders each cover six fields (Feld7–Feld12 and
' Feld13–Feld18). When any of their fields holds text, they may append an uncoloured-group heading
' row and then add one three-column row per non-empty field: section label, field caption, value.
' ListFile_Load_Bem puts the record's Bemerkung into InfoBox as RTF or plain text and sizes the
' Split2 splitter from the rows already in ListFile, so it has to run after the list is filled.
' All three read shared form state: DATA, ASet settings, the DataRegName and DataFeldBez captions,
' and DataSumme.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends the Feld7–Feld12 rows of record ID to ListFile. Rows are added in field order after
    ''' whatever ListFile already holds, and nothing is cleared here.
    ''' </summary>
    Private Sub ListFile_Load_ZusatzB(ID As Integer)
        ' Any runtime error resumes at the next statement. If DATA(ID) or one of the Length calls
        ' fails on the next line, FeldCount keeps its default 0 and the method adds nothing.
        On Error Resume Next
        ' Summed lengths are above zero exactly when at least one of the six fields has text. For
        ' example, "", "abc", "", "", "", "" gives 3, so the block runs.
        Dim FeldCount As Integer = DATA(ID).Feld7.Length + DATA(ID).Feld8.Length + DATA(ID).Feld9.Length + DATA(ID).Feld10.Length + DATA(ID).Feld11.Length + DATA(ID).Feld12.Length
        If FeldCount > 0 Then
            Dim reg2 As String
            ' A configured section name replaces the default. A colon is then appended only when
            ' the name has none anywhere, so "Kontakt" becomes "Kontakt:" while "A:b" stays as it
            ' is.
            If DataRegNameB <> "" Then reg2 = DataRegNameB Else reg2 = "Zusatz-B:"
            If reg2.Contains(":") = False Then reg2 = reg2 & ":"

            ' The heading row depends on DataSumme being positive. The field rows below are added
            ' either way, and each still carries the section label in its first column.
            If DataSumme > 0 Then
                Dim Symb As Integer
                ' The heading's image index is 8 when the option is on and 0 otherwise. ZusatzC
                ' uses 9 in the same place, so the two headings can show different icons.
                If ASet.f7_chkSymReg2 = True Then Symb = 8 Else Symb = 0
                ' No group is passed here, unlike the field rows, so the heading is not placed in
                ' the "Zusatz-B" group.
                Dim item = New ListViewItem(New String() {reg2, "", ""}, Symb)
                item.Tag = "Zusatz-B"
                ' Without this, the item's own style overrides the per-cell colours set below, and
                ' all three cells render alike.
                item.UseItemStyleForSubItems = False
                With item
                    ' The heading background takes one of three values: grey in dark mode,
                    ' WhiteSmoke in light mode, or the list's own background when heading
                    ' colouring is off.
                    If ASet.f7_chkColorReg = True Then
                        If ASet.f1_DarkMode = True Then
                            ' In dark mode the heading background is the grey (90, 90, 90).
                            .SubItems(0).BackColor = Color.FromArgb(90, 90, 90)
                            .SubItems(1).BackColor = Color.FromArgb(90, 90, 90)
                            .SubItems(2).BackColor = Color.FromArgb(90, 90, 90)
                        Else
                            .SubItems(0).BackColor = Color.WhiteSmoke
                            .SubItems(1).BackColor = Color.WhiteSmoke
                            .SubItems(2).BackColor = Color.WhiteSmoke
                        End If
                    Else
                        .SubItems(0).BackColor = ListFile.BackColor
                        .SubItems(1).BackColor = ListFile.BackColor
                        .SubItems(2).BackColor = ListFile.BackColor
                    End If
                    ' The foreground colour is applied in every case, so the heading text stays
                    ' distinct even when the background matches the list.
                    .SubItems(0).ForeColor = ASet.f7_Color2
                    .SubItems(1).ForeColor = ASet.f7_Color2
                    .SubItems(2).ForeColor = ASet.f7_Color2
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
            End If

            ' Feld7
            If DATA(ID).Feld7 <> "" Then
                ' Each field row uses image 0 and the "Zusatz-B" group. In VB string comparison a
                ' Nothing field equals "", so such a field is skipped like an empty one.
                Dim item = New ListViewItem(New String() {reg2, DataFeldBez7, DATA(ID).Feld7}, 0, ListFile.Groups("Zusatz-B"))
                ' The Tag holds the field name, which tells rows apart even when two captions or
                ' values have the same text.
                item.Tag = "Feld7"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                ' Colouring is changed after the item is already in the list. Subitem colour
                ' changes still apply to the displayed row.
                If ASet.f7_chkClient = True Then
                    ' Or does not short-circuit, so both checks run on every value. If either
                    ' returns True, the value cell switches to f7_Color7.
                    If Intern_WebCheck(DATA(ID).Feld7) = True Or Intern_eMailCheck(DATA(ID).Feld7) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld8
            If DATA(ID).Feld8 <> "" Then
                ' Feld8 to Feld12 repeat the Feld7 pattern exactly. Only the caption variable, the
                ' value and the Tag differ.
                Dim item = New ListViewItem(New String() {reg2, DataFeldBez8, DATA(ID).Feld8}, 0, ListFile.Groups("Zusatz-B"))
                item.Tag = "Feld8"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld8) = True Or Intern_eMailCheck(DATA(ID).Feld8) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld9
            If DATA(ID).Feld9 <> "" Then
                Dim item = New ListViewItem(New String() {reg2, DataFeldBez9, DATA(ID).Feld9}, 0, ListFile.Groups("Zusatz-B"))
                item.Tag = "Feld9"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld9) = True Or Intern_eMailCheck(DATA(ID).Feld9) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld10
            If DATA(ID).Feld10 <> "" Then
                Dim item = New ListViewItem(New String() {reg2, DataFeldBez10, DATA(ID).Feld10}, 0, ListFile.Groups("Zusatz-B"))
                item.Tag = "Feld10"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld10) = True Or Intern_eMailCheck(DATA(ID).Feld10) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld11
            If DATA(ID).Feld11 <> "" Then
                Dim item = New ListViewItem(New String() {reg2, DataFeldBez11, DATA(ID).Feld11}, 0, ListFile.Groups("Zusatz-B"))
                item.Tag = "Feld11"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld11) = True Or Intern_eMailCheck(DATA(ID).Feld11) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld12
            If DATA(ID).Feld12 <> "" Then
                Dim item = New ListViewItem(New String() {reg2, DataFeldBez12, DATA(ID).Feld12}, 0, ListFile.Groups("Zusatz-B"))
                item.Tag = "Feld12"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld12) = True Or Intern_eMailCheck(DATA(ID).Feld12) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If
        End If
        ' Restores normal error handling, so errors after this method returns are no longer
        ' silently skipped.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Same procedure as ListFile_Load_ZusatzB, applied to Feld13–Feld18 with DataRegNameC as the
    ''' label and the "Zusatz-C" group. The heading image index is 9 instead of 8.
    ''' </summary>
    Private Sub ListFile_Load_ZusatzC(ID As Integer)
        On Error Resume Next
        ' The check is the same as in ZusatzB: if any of Feld13–Feld18 has text the sum exceeds 0,
        ' and if a lookup fails under Resume Next the sum stays 0.
        Dim FeldCount As Integer = DATA(ID).Feld13.Length + DATA(ID).Feld14.Length + DATA(ID).Feld15.Length + DATA(ID).Feld16.Length + DATA(ID).Feld17.Length + DATA(ID).Feld18.Length
        If FeldCount > 0 Then
            Dim reg3 As String
            ' The default label "Zusatz-C:" already contains a colon, so only a custom name
            ' without one is extended.
            If DataRegNameC <> "" Then reg3 = DataRegNameC Else reg3 = "Zusatz-C:"
            If reg3.Contains(":") = False Then reg3 = reg3 & ":"

            If DataSumme > 0 Then
                Dim Symb As Integer
                If ASet.f7_chkSymReg2 = True Then Symb = 9 Else Symb = 0
                Dim item = New ListViewItem(New String() {reg3, "", ""}, Symb)
                item.Tag = "Zusatz-C"
                item.UseItemStyleForSubItems = False
                With item
                    If ASet.f7_chkColorReg = True Then
                        If ASet.f1_DarkMode = True Then
                            .SubItems(0).BackColor = Color.FromArgb(90, 90, 90)
                            .SubItems(1).BackColor = Color.FromArgb(90, 90, 90)
                            .SubItems(2).BackColor = Color.FromArgb(90, 90, 90)
                        Else
                            .SubItems(0).BackColor = Color.WhiteSmoke
                            .SubItems(1).BackColor = Color.WhiteSmoke
                            .SubItems(2).BackColor = Color.WhiteSmoke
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
                ListFile.Items.AddRange(New ListViewItem() {item})
            End If

            ' Feld13
            If DATA(ID).Feld13 <> "" Then
                ' The Feld13 to Feld18 blocks differ only in caption, value and Tag. Each block
                ' applies the same web/e-mail recolouring rule as the Zusatz-B rows.
                Dim item = New ListViewItem(New String() {reg3, DataFeldBez13, DATA(ID).Feld13}, 0, ListFile.Groups("Zusatz-C"))
                item.Tag = "Feld13"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld13) = True Or Intern_eMailCheck(DATA(ID).Feld13) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld14
            If DATA(ID).Feld14 <> "" Then
                Dim item = New ListViewItem(New String() {reg3, DataFeldBez14, DATA(ID).Feld14}, 0, ListFile.Groups("Zusatz-C"))
                item.Tag = "Feld14"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld14) = True Or Intern_eMailCheck(DATA(ID).Feld14) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld15
            If DATA(ID).Feld15 <> "" Then
                Dim item = New ListViewItem(New String() {reg3, DataFeldBez15, DATA(ID).Feld15}, 0, ListFile.Groups("Zusatz-C"))
                item.Tag = "Feld15"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld15) = True Or Intern_eMailCheck(DATA(ID).Feld15) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld16
            If DATA(ID).Feld16 <> "" Then
                Dim item = New ListViewItem(New String() {reg3, DataFeldBez16, DATA(ID).Feld16}, 0, ListFile.Groups("Zusatz-C"))
                item.Tag = "Feld16"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld16) = True Or Intern_eMailCheck(DATA(ID).Feld16) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld17
            If DATA(ID).Feld17 <> "" Then
                Dim item = New ListViewItem(New String() {reg3, DataFeldBez17, DATA(ID).Feld17}, 0, ListFile.Groups("Zusatz-C"))
                item.Tag = "Feld17"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld17) = True Or Intern_eMailCheck(DATA(ID).Feld17) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If

            ' Feld18
            If DATA(ID).Feld18 <> "" Then
                Dim item = New ListViewItem(New String() {reg3, DataFeldBez18, DATA(ID).Feld18}, 0, ListFile.Groups("Zusatz-C"))
                item.Tag = "Feld18"
                item.UseItemStyleForSubItems = False
                With item
                    .SubItems(0).ForeColor = ASet.f7_Color0
                    .SubItems(1).ForeColor = ASet.f7_Color4
                    .SubItems(2).ForeColor = ASet.f7_Color5
                End With
                ListFile.Items.AddRange(New ListViewItem() {item})
                If ASet.f7_chkClient = True Then
                    If Intern_WebCheck(DATA(ID).Feld18) = True Or Intern_eMailCheck(DATA(ID).Feld18) = True Then
                        item.SubItems(1).ForeColor = ASet.f7_Color4
                        item.SubItems(2).ForeColor = ASet.f7_Color7
                    End If
                End If
            End If
        End If
        ' Restores default error handling before returning.
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Shows or hides the note pane for record ID and sizes Split2 and InfoBox. BemView lets the
    ''' caller suppress the note even when Bemerkung has text.
    ''' </summary>
    Private Sub ListFile_Load_Bem(ID As Integer, BemView As Boolean)
        ' InfoBox starts 2 pixels right of PicBem when the symbol option is on. Otherwise it
        ' starts at PicBem's left edge and overlaps it.
        If ASet.f7_chkSymReg2 = True Then InfoBox.Left = PicBem.Left + PicBem.Width + 2 Else InfoBox.Left = PicBem.Left

        ' And does not short-circuit, so both sides are evaluated. The pane is shown only when the
        ' note is non-empty and BemView is True.
        If DATA(ID).Bemerkung <> "" And BemView = True Then
            ' Text beginning with the RTF header is loaded as rich text, and anything else is
            ' shown as plain text.
            If DATA(ID).Bemerkung.StartsWith("{\rtf1\") = True Then
                Dim RTF1 = DATA(ID).Bemerkung
                If ASet.f1_DarkMode = True Then
                    ' Dark mode only rewrites a colour table whose single entry is black, turning
                    ' it into white. This is an exact text match, so any other colour table is
                    ' left unchanged.
                    If DATA(ID).Bemerkung.Contains("{\colortbl ;\red0\green0\blue0;}") = True Then
                        RTF1 = DATA(ID).Bemerkung.Replace("{\colortbl ;\red0\green0\blue0;}", "{\colortbl ;\red255\green255\blue255;}")
                    End If
                Else
                    ' In light mode, a table of white then black, or of white alone, is rewritten
                    ' to black alone. Each Replace starts from the stored Bemerkung, and RTF1
                    ' keeps the last matching result.
                    If DATA(ID).Bemerkung.Contains("{\colortbl ;\red255\green255\blue255;\red0\green0\blue0;}") = True Then
                        RTF1 = DATA(ID).Bemerkung.Replace("{\colortbl ;\red255\green255\blue255;\red0\green0\blue0;}", "{\colortbl ;\red0\green0\blue0;}")
                    End If
                    If DATA(ID).Bemerkung.Contains("{\colortbl ;\red255\green255\blue255;}") = True Then
                        RTF1 = DATA(ID).Bemerkung.Replace("{\colortbl ;\red255\green255\blue255;}", "{\colortbl ;\red0\green0\blue0;}")
                    End If
                End If
                ' Assigning the rewritten copy leaves DATA(ID).Bemerkung itself unchanged.
                InfoBox.Rtf = RTF1
            Else
                InfoBox.Text = DATA(ID).Bemerkung
            End If
            If ListFile.Items.Count > 0 Then
                ' The height estimate starts at the list's top offset and adds each row's font
                ' height plus 6 pixels of spacing.
                Dim ArrayHeight = ListFile.Top
                For i = 0 To ListFile.Items.Count - 1
                    ArrayHeight = ArrayHeight + ListFile.Items.Item(i).Font.Height + 6
                Next
                ' One extra row height, taken from the first item's font, is added on top of the
                ' per-item total. For example, with Top 0, five items and font height 15, the
                ' result is 5×21 + 21 = 126.
                ArrayHeight = ArrayHeight + ListFile.Items.Item(0).Font.Height + 6
                ' The splitter is capped at Split2.Height − 120, which keeps at least 120 pixels
                ' for the note panel. With Height 400, 126 is used as it is, but thirty rows (651)
                ' would be cut to 280.
                If ArrayHeight > Split2.Height - 120 Then Split2.SplitterDistance = Split2.Height - 120 Else Split2.SplitterDistance = ArrayHeight
                ' The panel is expanded only after SplitterDistance is set, so the new panel size
                ' comes from the computed distance.
                Split2.Panel2Collapsed = False

                ' InfoBox sits below a band as tall as PictureOben.
                InfoBox.Top = PictureOben.Height
                ' PictureOben's height is subtracted a second time, leaving the same margin at the
                ' bottom. For example, with a 200-pixel panel and a 24-pixel band, Top is 24 and
                ' Height is 152.
                InfoBox.Height = Split2.Panel2.Height - InfoBox.Top - PictureOben.Height
                ' The width runs from InfoBox's left offset, set at the start, to the panel's
                ' right edge.
                InfoBox.Width = Split2.Panel2.Width - InfoBox.Left
            Else
                ' An empty list has no rows to measure, so a fixed 120-pixel list area is used
                ' instead.
                Split2.SplitterDistance = 120
                Split2.Panel2Collapsed = False

                InfoBox.Top = PictureOben.Height
                InfoBox.Height = Split2.Panel2.Height - InfoBox.Top - PictureOben.Height
                InfoBox.Width = Split2.Panel2.Width - InfoBox.Left
            End If
        Else
            ' With no note to show, the panel is collapsed. InfoBox is still positioned so that
            ' its layout stays consistent for the next record.
            Split2.SplitterDistance = 120
            Split2.Panel2Collapsed = True

            InfoBox.Top = PictureOben.Height
            InfoBox.Height = Split2.Panel2.Height - InfoBox.Top - PictureOben.Height
            InfoBox.Width = Split2.Panel2.Width - InfoBox.Left
        End If
        ' Both controls are made visible only at the end, after sizing, whichever branch was
        ' taken.
        Split2.Visible = True
        InfoBox.Visible = True
    End Sub

End Class
