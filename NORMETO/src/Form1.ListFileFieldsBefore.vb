' Shows the extra fields of one DATA record in the ListFile list view as grouped, colour-coded
' rows. ListFile_FeldVor checks eighteen fields of DATA(ID) in turn against shared form-level
' settings (DataFeldSetN, DataFeldPosN, DataFeldBezN). It takes its colours and the client option
' from ASet and appends one row for each field that qualifies. Fields 1 to 6 go into the ListFile
' group keyed Zusatz-A, fields 7 to 12 into Zusatz-B and fields 13 to 18 into Zusatz-C. The
' routine only appends rows and removes none.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Listview Format"

    ''' <summary>
    ''' Appends a row for every field N from 1 to 18 that passes three tests: DataFeldSetN equals
    ''' Pos, the DATA(ID).FeldN text is non-empty and DataFeldPosN is 0. A field that fails any test
    ''' adds nothing. Example: with DataFeldSet3 = 2, DataFeldPos3 = 0 and Feld3 = "abc", a call
    ''' with Pos = 2 adds the row Zusatz-A: | DataFeldBez3 | abc. A call with Pos = 1 adds nothing
    ''' for field 3. Rows are appended in field order, field 1 first.
    ''' </summary>
    Private Sub ListFile_FeldVor(Pos As Integer, ID As Integer)
        ' Runtime errors, for example an ID outside the bounds of DATA, do not propagate.
        ' Execution resumes at the following statement, and the caller gets no signal that a field
        ' was skipped or only partly built.
        On Error Resume Next
        ' LFs builds each row and LFo then refers to the same ListViewItem object. Both variables
        ' are reused for every field, so they only ever hold the row from the most recent match.
        Dim LFo, LFs As ListViewItem

        ' -Vorbereiten - Zusatz Element A
        If DataFeldSet1 = Pos And DATA(ID).Feld1 <> "" And DataFeldPos1 = 0 Then
            ' The test above uses And, which evaluates all three parts, so DATA(ID).Feld1 is read
            ' even when DataFeldSet1 does not match Pos. The item's columns are the group label,
            ' the caption from DataFeldBez1 and the field value, and image index 0 and the
            ' Zusatz-A group are assigned when the item is created.
            LFs = New ListViewItem({"Zusatz-A:", DataFeldBez1, DATA(ID).Feld1}, 0, ListFile.Groups("Zusatz-A"))
            ' Tag holds the source field name, so the row identifies its DATA field apart from the
            ' displayed caption. Turning off UseItemStyleForSubItems lets each column keep the
            ' ForeColor set below; with it on, the item's own style would apply to every column.
            LFs.Tag = "Feld1" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            ' Default colours: label column f7_Color0, caption f7_Color4, value f7_Color5.
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ' The row is added before the optional recolouring on the next line. LFo still points
            ' at the added item, so that later colour change shows in the list.
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            ' When f7_chkClient is on and the value passes Intern_WebCheck or Intern_eMailCheck,
            ' the value column changes from f7_Color5 to f7_Color7, and the caption is set again
            ' to f7_Color4, which it already has. Or does not short-circuit, so both checks always
            ' run, and both colour assignments belong to the inner single-line If.
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld1) = True Or Intern_eMailCheck(DATA(ID).Feld1) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        ' Fields 2 to 6 repeat the field 1 steps with their own DataFeldSetN, DataFeldPosN,
        ' DataFeldBezN and FeldN values. They keep the same Zusatz-A label and group.
        If DataFeldSet2 = Pos And DATA(ID).Feld2 <> "" And DataFeldPos2 = 0 Then
            LFs = New ListViewItem({"Zusatz-A:", DataFeldBez2, DATA(ID).Feld2}, 0, ListFile.Groups("Zusatz-A"))
            ' Tag "Feld2" tells this row apart from a field 1 row that shares the same group and
            ' label.
            LFs.Tag = "Feld2" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld2) = True Or Intern_eMailCheck(DATA(ID).Feld2) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet3 = Pos And DATA(ID).Feld3 <> "" And DataFeldPos3 = 0 Then
            LFs = New ListViewItem({"Zusatz-A:", DataFeldBez3, DATA(ID).Feld3}, 0, ListFile.Groups("Zusatz-A"))
            LFs.Tag = "Feld3" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld3) = True Or Intern_eMailCheck(DATA(ID).Feld3) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        ' Field 4 is still in Zusatz-A; the group changes only at field 7.
        If DataFeldSet4 = Pos And DATA(ID).Feld4 <> "" And DataFeldPos4 = 0 Then
            LFs = New ListViewItem({"Zusatz-A:", DataFeldBez4, DATA(ID).Feld4}, 0, ListFile.Groups("Zusatz-A"))
            LFs.Tag = "Feld4" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld4) = True Or Intern_eMailCheck(DATA(ID).Feld4) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet5 = Pos And DATA(ID).Feld5 <> "" And DataFeldPos5 = 0 Then
            LFs = New ListViewItem({"Zusatz-A:", DataFeldBez5, DATA(ID).Feld5}, 0, ListFile.Groups("Zusatz-A"))
            LFs.Tag = "Feld5" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld5) = True Or Intern_eMailCheck(DATA(ID).Feld5) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        ' Field 6 is the last field of the Zusatz-A group.
        If DataFeldSet6 = Pos And DATA(ID).Feld6 <> "" And DataFeldPos6 = 0 Then
            LFs = New ListViewItem({"Zusatz-A:", DataFeldBez6, DATA(ID).Feld6}, 0, ListFile.Groups("Zusatz-A"))
            LFs.Tag = "Feld6" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld6) = True Or Intern_eMailCheck(DATA(ID).Feld6) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If

        ' -Vorbereiten - Zusatz Element B
        If DataFeldSet7 = Pos And DATA(ID).Feld7 <> "" And DataFeldPos7 = 0 Then
            ' Fields 7 to 12 follow the same steps, but their rows carry the Zusatz-B: label and
            ' go into the Zusatz-B group. For a given Pos, any matching A rows are therefore
            ' appended before any B rows.
            LFs = New ListViewItem({"Zusatz-B:", DataFeldBez7, DATA(ID).Feld7}, 0, ListFile.Groups("Zusatz-B"))
            LFs.Tag = "Feld7" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld7) = True Or Intern_eMailCheck(DATA(ID).Feld7) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet8 = Pos And DATA(ID).Feld8 <> "" And DataFeldPos8 = 0 Then
            LFs = New ListViewItem({"Zusatz-B:", DataFeldBez8, DATA(ID).Feld8}, 0, ListFile.Groups("Zusatz-B"))
            LFs.Tag = "Feld8" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            ' As with every field, the recolouring test reads the value again from DATA(ID) rather
            ' than from the row's displayed text.
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld8) = True Or Intern_eMailCheck(DATA(ID).Feld8) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet9 = Pos And DATA(ID).Feld9 <> "" And DataFeldPos9 = 0 Then
            LFs = New ListViewItem({"Zusatz-B:", DataFeldBez9, DATA(ID).Feld9}, 0, ListFile.Groups("Zusatz-B"))
            LFs.Tag = "Feld9" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld9) = True Or Intern_eMailCheck(DATA(ID).Feld9) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet10 = Pos And DATA(ID).Feld10 <> "" And DataFeldPos10 = 0 Then
            LFs = New ListViewItem({"Zusatz-B:", DataFeldBez10, DATA(ID).Feld10}, 0, ListFile.Groups("Zusatz-B"))
            LFs.Tag = "Feld10" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld10) = True Or Intern_eMailCheck(DATA(ID).Feld10) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet11 = Pos And DATA(ID).Feld11 <> "" And DataFeldPos11 = 0 Then
            LFs = New ListViewItem({"Zusatz-B:", DataFeldBez11, DATA(ID).Feld11}, 0, ListFile.Groups("Zusatz-B"))
            LFs.Tag = "Feld11" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld11) = True Or Intern_eMailCheck(DATA(ID).Feld11) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        ' Field 12 closes the Zusatz-B group.
        If DataFeldSet12 = Pos And DATA(ID).Feld12 <> "" And DataFeldPos12 = 0 Then
            LFs = New ListViewItem({"Zusatz-B:", DataFeldBez12, DATA(ID).Feld12}, 0, ListFile.Groups("Zusatz-B"))
            LFs.Tag = "Feld12" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld12) = True Or Intern_eMailCheck(DATA(ID).Feld12) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If

        ' -Vorbereiten - Zusatz Element C
        If DataFeldSet13 = Pos And DATA(ID).Feld13 <> "" And DataFeldPos13 = 0 Then
            ' Fields 13 to 18 use the Zusatz-C label and group and are appended after any A and B
            ' rows from the same call.
            LFs = New ListViewItem({"Zusatz-C:", DataFeldBez13, DATA(ID).Feld13}, 0, ListFile.Groups("Zusatz-C"))
            LFs.Tag = "Feld13" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            ' A row still appears when DataFeldBez13 is empty, because only an empty field value
            ' prevents the row; the caption column is then just blank.
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld13) = True Or Intern_eMailCheck(DATA(ID).Feld13) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet14 = Pos And DATA(ID).Feld14 <> "" And DataFeldPos14 = 0 Then
            LFs = New ListViewItem({"Zusatz-C:", DataFeldBez14, DATA(ID).Feld14}, 0, ListFile.Groups("Zusatz-C"))
            LFs.Tag = "Feld14" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld14) = True Or Intern_eMailCheck(DATA(ID).Feld14) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet15 = Pos And DATA(ID).Feld15 <> "" And DataFeldPos15 = 0 Then
            LFs = New ListViewItem({"Zusatz-C:", DataFeldBez15, DATA(ID).Feld15}, 0, ListFile.Groups("Zusatz-C"))
            LFs.Tag = "Feld15" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld15) = True Or Intern_eMailCheck(DATA(ID).Feld15) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet16 = Pos And DATA(ID).Feld16 <> "" And DataFeldPos16 = 0 Then
            LFs = New ListViewItem({"Zusatz-C:", DataFeldBez16, DATA(ID).Feld16}, 0, ListFile.Groups("Zusatz-C"))
            LFs.Tag = "Feld16" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld16) = True Or Intern_eMailCheck(DATA(ID).Feld16) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        If DataFeldSet17 = Pos And DATA(ID).Feld17 <> "" And DataFeldPos17 = 0 Then
            LFs = New ListViewItem({"Zusatz-C:", DataFeldBez17, DATA(ID).Feld17}, 0, ListFile.Groups("Zusatz-C"))
            LFs.Tag = "Feld17" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld17) = True Or Intern_eMailCheck(DATA(ID).Feld17) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        ' Field 18 is the last field this routine examines.
        If DataFeldSet18 = Pos And DATA(ID).Feld18 <> "" And DataFeldPos18 = 0 Then
            LFs = New ListViewItem({"Zusatz-C:", DataFeldBez18, DATA(ID).Feld18}, 0, ListFile.Groups("Zusatz-C"))
            LFs.Tag = "Feld18" : LFs.UseItemStyleForSubItems = False : LFo = LFs
            LFo.SubItems(0).ForeColor = ASet.f7_Color0
            LFo.SubItems(1).ForeColor = ASet.f7_Color4
            LFo.SubItems(2).ForeColor = ASet.f7_Color5
            ListFile.Items.AddRange(New ListViewItem() {LFo})
            If ASet.f7_chkClient = True Then If Intern_WebCheck(DATA(ID).Feld18) = True Or Intern_eMailCheck(DATA(ID).Feld18) = True Then LFo.SubItems(1).ForeColor = ASet.f7_Color4 : LFo.SubItems(2).ForeColor = ASet.f7_Color7
        End If
        ' Restores normal error handling before the routine returns, so error suppression covers
        ' only the field blocks above.
        On Error GoTo 0
    End Sub

#End Region


End Class
