' Runs a text search over the records in DATA, fills the result list ListE from the hits, and
' switches the form to the replace view. Search_Start clears old marks and hits, then passes each
' record to Search_DataSet, either all of them or only those in groups checked in ListGrp. It
' assumes Search_DataSet records hits in FoundFL and counts them in FFAnz, and reads SearchESC to
' stop early. On success the search term is moved into a ten-slot history in ASet, which fills
' both ComboS and ComboE.
Partial Public Class Form99
    Inherits System.Windows.Forms.Form

    Private Sub Search_Start()
        'Startet Suche und checkt Optionen

        If SearchRUN = True Then Exit Sub
        ' SearchRUN is set before any work and cleared only after the result list is built, so a
        ' second call during that time returns at once.
        SearchRUN = True

        ButS.Enabled = False 'zwischen Stopp- und Starttaste hin und her schalten

        'Suche starten --------------------------------------------------------------------------------------------------------
        FFAnz = 0
        ' FFAnz and FoundFL start empty here, and Search_DataSet adds to them. The hits are later
        ' read from index 1 up to FFAnz, so slot 0 is not used as a hit.
        ReDim FoundFL(FFAnz)
        Dim intDS As Integer
        Dim j As Integer
        ' DATA is read from 1 to DataSumme, so every loop over the records here skips index 0.
        For intDS = 1 To DataSumme
            DATA(intDS).MARK = False 'Suchmarkierung aller Datensätze löschen
        Next
        ListE.Items.Clear() 'Listview leeren
        ' With CheckDB ticked, group selection is ignored and every record is searched.
        If CheckDB.Checked = True Then
            'komplette Datenbasis...
            For intDS = 1 To DataSumme
                Call Search_DataSet(intDS, ComboS.Text) 'Datensatz durchsuchen
                If SearchESC = True Then Exit For
            Next
        Else
            'Ausgewählte Gruppen... (nix gefunden -> kein Suchergebnis)
            For intDS = 1 To DataSumme
                ' Each checked group is tested on its own. A record whose GRA matches several
                ' checked groups is passed to Search_DataSet once for each match.
                For j = 0 To ListGrp.Items.Count - 1
                    If ListGrp.Items(j).Checked = True Then
                        ' With CheckUnder ticked, a group also matches any GRA that begins with
                        ' its text, which takes in subgroups. Otherwise GRA must equal that text
                        ' exactly.
                        If CheckUnder.Checked = True Then
                            If DATA(intDS).GRA.StartsWith(ListGrp.Items(j).SubItems(1).Text) = True Then 'Gruppe als Text
                                Call Search_DataSet(intDS, ComboS.Text) 'Datensatz durchsuchen
                            End If
                        Else
                            If DATA(intDS).GRA = ListGrp.Items(j).SubItems(1).Text Then 'Gruppe als Text
                                Call Search_DataSet(intDS, ComboS.Text) 'Datensatz durchsuchen
                            End If
                        End If
                        If SearchESC = True Then Exit For
                    End If
                    ' SearchESC is checked at each loop level so that a stop request leaves both
                    ' the group loop and the record loop.
                    If SearchESC = True Then Exit For
                Next
                If SearchESC = True Then Exit For
            Next
        End If
        Debug.Print("FFAnz " & FFAnz)

        'Ergebnisse eintragen (wenn gefunden) ---------------------------------------------------------------------------------
        If SearchESC = False And FFAnz > 0 Then
            No_ButE_Enabled = True 'für "changed" Ereignis beim Eintragen der Suchergebnisse unterdrücken
            EIndex = 0 'Markierung in Formular 04 zurücksetzen

            ' Rows are built only when no stop was requested and at least one hit exists, one row
            ' per FoundFL entry.
            For intDS = 1 To FFAnz
                Dim lvi As ListViewItem 'Daten in Listview eintragen und auf Übereinstimmung prüfen
                ' Column 0 shows the record's BEZ, taken through the hit's ID. Columns 1 and 2
                ' show the hit's own SFeld and TData. ART is used as the image key.
                lvi = New ListViewItem(New String() {DATA(FoundFL(intDS).ID).BEZ, FoundFL(intDS).SFeld, FoundFL(intDS).TData}, DATA(FoundFL(intDS).ID).ART)
                ' The record ID is stored in Tag so a row can later be traced back to its DATA
                ' entry.
                lvi.Tag = FoundFL(intDS).ID
                lvi.UseItemStyleForSubItems = False
                lvi.Checked = True
                ListE.Items.AddRange(New System.Windows.Forms.ListViewItem() {lvi})
                If SearchESC = True Then Exit For
            Next

            ' The columns are sized to their header text, not to the longest cell.
            ListE.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ListE.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            ListE.Columns(2).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
            No_ButE_Enabled = False
        End If

        'Suchabfrage am Ende beenden ------------------------------------------------------------------------------------------
        SearchRUN = False

        ' FFAnz is still 0 if nothing matched, and the focus goes back to the search box so a new
        ' term can be typed.
        If FFAnz = 0 Then
            ComboS.Focus()
            Grund.MSG_SHOW(Me, 1, 1, 1, "Es wurden keine Übereinstimmungen gefunden!" & vbNewLine & vbNewLine & _
                "Ändern Sie bitte den Suchbegriff oder ändern Sie die Auswahl der Datenfelder.", "")
        Else

            'Ansicht ersetzen aktivieren und allgemeine Daten eintragen -----------------------------------------------------------
            LabE.Text = "Ergebnisse für: " & ANF & ComboS.Text & ANF
            LabInfo.Text = ANF & ComboS.Text & ANF & " ersetzen durch:"
            ' PanelE takes PanelS's size and place and is brought to the front, so the results
            ' view covers the search view.
            PanelE.Size = PanelS.Size
            PanelE.Location = PanelS.Location
            PanelE.Visible = True
            PanelE.BringToFront()

            ButE.Enabled = False

            'Suchbegriff über ComboBox als Archiv eintragen -----------------------------------------------------------------------
            ASet.f3_SearchString = ComboS.Text
            ' With f3_chkSearch set, all ten history slots are blanked, and ComboS is not rebuilt
            ' in this branch.
            If ASet.f3_chkSearch = True Then
                'sonst nur archivieren wenn kein historische Suche beibehalten wurde
                ASet.f3_search01 = "" : ASet.f3_search02 = "" : ASet.f3_search03 = "" : ASet.f3_search04 = "" : ASet.f3_search05 = ""
                ASet.f3_search06 = "" : ASet.f3_search07 = "" : ASet.f3_search08 = "" : ASet.f3_search09 = "" : ASet.f3_search00 = ""
            Else
                If ComboS.Text <> "" Then
                    Dim a As Integer
                    a = 0
                    ' These tests run in slot order, so if a term sits in more than one slot, a
                    ' ends up as the last matching slot. Slot f3_search00 counts as position 10.
                    If ASet.f3_search01 = ComboS.Text Then a = 1
                    If ASet.f3_search02 = ComboS.Text Then a = 2
                    If ASet.f3_search03 = ComboS.Text Then a = 3
                    If ASet.f3_search04 = ComboS.Text Then a = 4
                    If ASet.f3_search05 = ComboS.Text Then a = 5
                    If ASet.f3_search06 = ComboS.Text Then a = 6
                    If ASet.f3_search07 = ComboS.Text Then a = 7
                    If ASet.f3_search08 = ComboS.Text Then a = 8
                    If ASet.f3_search09 = ComboS.Text Then a = 9
                    If ASet.f3_search00 = ComboS.Text Then a = 10

                    ' A new term pushes every slot down one place. The old f3_search00 is dropped
                    ' and the term goes into f3_search01.
                    If a = 0 Then
                        'verwendeter Suchbegriff war nicht dabei
                        ASet.f3_search00 = ASet.f3_search09
                        ASet.f3_search09 = ASet.f3_search08
                        ASet.f3_search08 = ASet.f3_search07
                        ASet.f3_search07 = ASet.f3_search06
                        ASet.f3_search06 = ASet.f3_search05
                        ASet.f3_search05 = ASet.f3_search04
                        ASet.f3_search04 = ASet.f3_search03
                        ASet.f3_search03 = ASet.f3_search02
                        ASet.f3_search02 = ASet.f3_search01
                        ASet.f3_search01 = ComboS.Text
                    Else
                        'verwendeten Suchbegriff an die 1. Stelle in der ComboBox stellen
                        Dim temp As String = ComboS.Text 'Start merken
                        ' SARR uses indices 1 to 10 to match the slot order, and index 0 is left
                        ' unused. The loop below moves slots 1 to a-1 down one step, overwriting
                        ' slot a, then puts the term in slot 1. For example, with a = 3 the order
                        ' A,B,T,C becomes T,A,B,C. With a = 1 the loop does not run and nothing
                        ' changes.
                        Dim SARR(10) As String
                        SARR(01) = ASet.f3_search01
                        SARR(02) = ASet.f3_search02
                        SARR(03) = ASet.f3_search03
                        SARR(04) = ASet.f3_search04
                        SARR(05) = ASet.f3_search05
                        SARR(06) = ASet.f3_search06
                        SARR(07) = ASet.f3_search07
                        SARR(08) = ASet.f3_search08
                        SARR(09) = ASet.f3_search09
                        SARR(10) = ASet.f3_search00
                        For intDS = a To 2 Step -1
                            SARR(intDS) = SARR(intDS - 1)
                        Next
                        SARR(1) = temp
                        ASet.f3_search01 = SARR(01)
                        ASet.f3_search02 = SARR(02)
                        ASet.f3_search03 = SARR(03)
                        ASet.f3_search04 = SARR(04)
                        ASet.f3_search05 = SARR(05)
                        ASet.f3_search06 = SARR(06)
                        ASet.f3_search07 = SARR(07)
                        ASet.f3_search08 = SARR(08)
                        ASet.f3_search09 = SARR(09)
                        ASet.f3_search00 = SARR(10)
                    End If

                    ' The drop-down is rebuilt in slot order 01 to 09 and then 00, and empty slots
                    ' are skipped.
                    ComboS.Items.Clear() 'Multi-ComboBox aktualisieren
                    If ASet.f3_search01 <> "" Then ComboS.Items.Add(ASet.f3_search01)
                    If ASet.f3_search02 <> "" Then ComboS.Items.Add(ASet.f3_search02)
                    If ASet.f3_search03 <> "" Then ComboS.Items.Add(ASet.f3_search03)
                    If ASet.f3_search04 <> "" Then ComboS.Items.Add(ASet.f3_search04)
                    If ASet.f3_search05 <> "" Then ComboS.Items.Add(ASet.f3_search05)
                    If ASet.f3_search06 <> "" Then ComboS.Items.Add(ASet.f3_search06)
                    If ASet.f3_search07 <> "" Then ComboS.Items.Add(ASet.f3_search07)
                    If ASet.f3_search08 <> "" Then ComboS.Items.Add(ASet.f3_search08)
                    If ASet.f3_search09 <> "" Then ComboS.Items.Add(ASet.f3_search09)
                    If ASet.f3_search00 <> "" Then ComboS.Items.Add(ASet.f3_search00)
                End If
            End If

            'Such-ComboBox füllen für Ansicht ersetzen ----------------------------------------------------------------------------
            ComboE.Items.Clear()
            ' ComboE gets the same entries as ComboS, so the replace view offers the same history.
            For intDS = 0 To ComboS.Items.Count - 1
                ComboE.Items.Add(ComboS.Items(intDS))
            Next
        End If

        'Drucken aktivieren und Such-Ergebnisse übernehmen --------------------------------------------------------------------
        ToolS_Print.Visible = True
        LabEBkp.Visible = True
        ComboE.Enabled = True

        ' These helpers run after the direct settings above, so any state they set overrides those
        ' assignments.
        ButS_Enabled()
        ToolS_Print_Visible()
        ButE_Enabled()

        ComboE.Focus()
    End Sub

End Class
