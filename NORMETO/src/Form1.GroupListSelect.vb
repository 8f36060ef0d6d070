' Drives the group list view (ListGrpAll) and the controls around its header: selecting an entry,
' refreshing one item's image, setting the list font, opening menus and renaming, and building the
' filter dropdown with a history of recent filters. ListGrpAll_Select matches GrpDataString
' against the item names and passes the chosen item's Tag to DataIndex as the data index.
' ListGrpAll_RefreshImage turns the list position in ListGrpAllID into an entry of DATA through
' that same Tag. Filter_Add keeps ten history slots in ASet (f1_Filter01 newest through
' f1_Filter00 oldest), and Filter_Set reads those slots to rebuild ToolV_CoFilter. Filter_Set
' raises CoFilterNoChange while it rebuilds the dropdown and clears it when done.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ' Gruppe
    Private Sub ListGrpAll_Select()

        Dim GrpDataStringTo As String
        Dim i As Integer
        Dim ii As Integer

        If GrpDataString <> "" Then
            ' Suchen
            For i = 0 To ListGrpAll.Items.Count - 1
                ' Asterisks are stripped from the first column, so a marked entry such as
                ' "Müller*" still matches the search text "Müller".
                GrpDataStringTo = Replace(ListGrpAll.Items(i).SubItems(0).Text, "*", "")
                If GrpDataStringTo = GrpDataString Then
                    ' ii holds the position plus one, so 0 means no match. The loop does not stop
                    ' at a hit, so with duplicate names the last match wins: a hit at i=3 gives
                    ' ii=4, and item 3 is selected.
                    ii = i + 1
                End If
                ' Every item is deselected during the scan, so afterwards only the item chosen
                ' below is selected.
                ListGrpAll.Items(i).Selected = False
            Next

            If ii > 0 Then
                ListGrpAll.Items(ii - 1).Selected = True
                ListGrpAll.Items(ii - 1).Focused = True
                ListGrpAll.EnsureVisible(ii - 1)
                ' The Tag holds the data index, which can differ from the list position, so
                ' DataIndex comes from the Tag and not from ii.
                DataIndex = CInt(ListGrpAll.Items(ii - 1).Tag)
            Else

                ' If the name is not found and the list is empty, nothing is selected and
                ' DataIndex keeps its earlier value. This differs from the no-search branch, which
                ' resets it to 0.
                If ListGrpAll.Items.Count > 0 Then                          ' Suchbegriff nicht gefunden, dann auf ersten Eintrag
                    ListGrpAll.Items(0).Selected = True
                    ListGrpAll.Items(0).Focused = True
                    ListGrpAll.EnsureVisible(0)
                    DataIndex = CInt(ListGrpAll.Items(0).Tag)
                End If
            End If

        Else

            If ListGrpAll.Items.Count > 0 Then                              ' Kein Suchbegriff, Auf ersten Eintrag
                ListGrpAll.Items(0).Selected = True
                ListGrpAll.Items(0).Focused = True
                ListGrpAll.EnsureVisible(0)
                DataIndex = CInt(ListGrpAll.Items(0).Tag)
            Else
                ' Empty list and no search text: DataIndex is reset to 0.
                DataIndex = 0
            End If
        End If

    End Sub

    ''' <summary>
    ''' The body runs only while f1_DataEditID is 0 and records exist. It then sets the ID to 1, so
    ''' later calls do nothing. It also flags DataSave and adds 3 to each of the six f7_Field widths
    ''' that are 10 or more, so 12 becomes 15 while 9 stays 9.
    ''' </summary>
    Private Sub ListGrpAll_SetEditID()
        If DataSumme > 0 Then                                   ' 0= Kein Neues Feld anlegen
            If ASet.f1_DataEditID = 0 Then
                ASet.f1_DataEditID = 1
                DataSave = True
                ' The empty Then branches leave values below 10 unchanged.
                If ASet.f7_Field1 < 10 Then
                Else
                    ASet.f7_Field1 += 3
                End If
                If ASet.f7_Field2 < 10 Then
                Else
                    ASet.f7_Field2 += 3
                End If
                If ASet.f7_Field3 < 10 Then
                Else
                    ASet.f7_Field3 += 3
                End If
                If ASet.f7_Field4 < 10 Then
                Else
                    ASet.f7_Field4 += 3
                End If
                If ASet.f7_Field5 < 10 Then
                Else
                    ASet.f7_Field5 += 3
                End If
                If ASet.f7_Field6 < 10 Then
                Else
                    ASet.f7_Field6 += 3
                End If
            End If
        End If

    End Sub

    Private Sub ListGrpAll_RefreshImage()

        ' From here on, any runtime error, such as a non-numeric Tag or a bad image index, is
        ' skipped and execution continues with the next statement.
        On Error Resume Next
        ' ListGrpAllID is a 1-based list position, so the item used below is Items(i - 1). For
        ' example, ID 1 refers to Items(0).
        If ListGrpAllID > 0 And ListGrpAllID <= ListGrpAll.Items.Count Then
            Dim i As Integer = ListGrpAllID

            Dim ii As Integer = CInt(ListGrpAll.Items(i - 1).Tag)               ' Datenindex
            ' Only data indexes from 1 to DataSumme are used to read DATA(ii).
            If ii > 0 And ii <= DataSumme Then
                ' OK, es gibt den Datenindex in Data.Datum
                If i > 0 Then
                    ' In views 0 and 4, the photo in DataImagesBig at the item's ImageIndex is
                    ' replaced by a new one. The photo is built for the age computed from the
                    ' birthday and date of death.
                    If ASet.f1_GrpAllView = 0 Or ASet.f1_GrpAllView = 4 Then                                  ' Bilder Groß und Mittel, Listenansicht
                        Dim iB As Integer = ListGrpAll.Items(i - 1).ImageIndex
                        If iB <= DataImagesBig.Images.Count Then     ' nochmals überprüfen (siehe unten)
                            Dim iAge As Integer = Get_ExactAge(DATA(ii).Geburtstag, DATA(ii).TodesTag)
                            DataImagesBig.Images(iB) = ListGrpGetFoto(ii, iAge)
                        Else
                            Debug.Print(" |XXXXXX DataImagesBig.Images.Count zu groß")
                        End If
                    Else
                        ' FAV, EDI, VER ?
                        If Fav_Exists(DATA(ii).BEZ) And ASet.f7_FavView = True Then
                            ' In the other views, status icons follow the first ImageCountOpen
                            ' images and are chosen in priority order: favourite (+3, only when
                            ' f7_FavView is on), then EDI (+2), then VER (+1). If none applies,
                            ' the ImageIndex is left as it was.
                            ListGrpAll.Items(i - 1).ImageIndex = (ImageCountOpen + 3)    ' 3=Fav
                        Else
                            If DATA(ii).EDI Then
                                ListGrpAll.Items(i - 1).ImageIndex = (ImageCountOpen + 2)    ' 2=EDI
                            Else
                                If DATA(ii).VER Then
                                    ListGrpAll.Items(i - 1).ImageIndex = (ImageCountOpen + 1)    ' 1=VER
                                End If
                            End If
                        End If
                    End If

                    ' Redraws the list so the replaced image or icon appears at once.
                    ListGrpAll.Refresh()
                End If
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Holds the font that ListGrpAll_SetFont created and the list currently uses, so it can be
    ''' disposed when it is replaced.
    ''' </summary>
    Private ListGrpAllOwnFont As Font

    ''' <summary>
    ''' Views 0 and 4 take their size from f1_ListGrpIconSize: 1 to 4 map to 8.25, 9, 10 and 11 pt,
    ''' and view 4 is always forced to 8.25 pt. Any other size value leaves the list font unchanged.
    ''' All remaining views share TreeView1's font.
    ''' </summary>
    Private Sub ListGrpAll_SetFont(ByVal GrpView As Integer)
        Dim FontList As Font = TreeView1.Font

        ' 0=Groß   1=Mittel   2=Klein  3=Liste   4=Temp   5=Verknüpfung   6=Termine
        Dim FI10 As Font = New Font(DefaultFontList, 8.25!, FontStyle.Regular)
        Dim FI14 As Font = New Font(DefaultFontList, 9.0!, FontStyle.Regular)
        Dim FI16 As Font = New Font(DefaultFontList, 10.0!, FontStyle.Regular)
        Dim FI18 As Font = New Font(DefaultFontList, 11.0!, FontStyle.Regular)

        If GrpView = 0 Or GrpView = 4 Then
            Select Case ASet.f1_ListGrpIconSize
                Case 1
                    ListGrpAll.Font = FI10
                Case 2
                    ListGrpAll.Font = FI14
                Case 3
                    ListGrpAll.Font = FI16
                Case 4
                    ListGrpAll.Font = FI18
            End Select
            If GrpView = 4 Then ListGrpAll.Font = FI10
        Else
            ListGrpAll.Font = FontList                              ' als Listenansicht
        End If

        ' Ownership rule: if the list now uses one of the four fonts created here, the previous
        ' own font is disposed and the new one is kept. Otherwise the old own font is disposed
        ' only if the list no longer uses it. This covers the case where an out-of-range size left
        ' the old font in place.
        Dim NewFont As Font = ListGrpAll.Font
        If NewFont Is FI10 OrElse NewFont Is FI14 OrElse NewFont Is FI16 OrElse NewFont Is FI18 Then
            If ListGrpAllOwnFont IsNot Nothing Then ListGrpAllOwnFont.Dispose()
            ListGrpAllOwnFont = NewFont
        ElseIf ListGrpAllOwnFont IsNot Nothing AndAlso ListGrpAllOwnFont IsNot NewFont Then
            ListGrpAllOwnFont.Dispose()
            ListGrpAllOwnFont = Nothing
        End If
        ' The three fonts that were created but not chosen are disposed. For example, view 0 with
        ' size 2 keeps FI14 and disposes FI10, FI16 and FI18.
        If FI10 IsNot NewFont Then FI10.Dispose()
        If FI14 IsNot NewFont Then FI14.Dispose()
        If FI16 IsNot NewFont Then FI16.Dispose()
        If FI18 IsNot NewFont Then FI18.Dispose()

    End Sub

    Private Sub PanelGRP_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PanelGRP.MouseDown
        If e.Button = MouseButtons.Right Then
            ' The context menu opens at the cursor's screen position, not at a point relative to
            ' the panel.
            ContextG.Show(System.Windows.Forms.Cursor.Position.X, System.Windows.Forms.Cursor.Position.Y)
        End If
    End Sub

    Private Sub GRPText_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrpText.DoubleClick
        ' When Schreibschutz is set, double-clicking the group text does not start a rename.
        If Schreibschutz Then
            Exit Sub
        End If
        Intern_GRP_Rename("")

    End Sub

    Private Sub GrpText_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrpText.TextChanged

        On Error Resume Next
        ' Centres GrpText vertically on GRPPicture. For example, a picture height of 64 and a text
        ' height of 20 put the text 22 pixels below the picture's top.
        GrpText.Top = GRPPicture.Top + CInt(GRPPicture.Height / 2 - GrpText.Height / 2)
        If Err().Number > 0 Then GrpText.Top = GRPPicture.Top        ' bei einem Fehler

        On Error GoTo 0
    End Sub

    Private Sub GRPPicture_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRPPicture.DoubleClick
        ' Same rule as for the text label: no rename while Schreibschutz is set.
        If Schreibschutz Then
            Exit Sub
        End If
        Intern_GRP_Rename("")

    End Sub

    Private Sub GRPBez01_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GRPBez01.DoubleClick
        ' The tab name is stored before the Schreibschutz check, so it is kept even when the
        ' settings are not opened.
        ASet.f7_TabShow = "TabGrpI"
        If Schreibschutz Then
            Exit Sub
        End If
        Intern_Setting()

    End Sub

    Private Sub GrpBezSort_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles GrpBezSort.MouseDown
        ' Any mouse button opens ContextP at the click point, relative to GrpBezSort.
        ContextP.Show(GrpBezSort, e.X, e.Y)
    End Sub

    Private Sub Filter_Set()
        ' Errors while filling the dropdown are skipped, so a partly built list can remain.
        On Error Resume Next
        Dim iCount As Int32
        CoFilterNoChange = True                                         ' Kurz die Schleife in CoFilter_Change() deaktivieren
        ' iCount is used only to decide whether the "Leeren und deaktivieren" entry and the first
        ' separator appear, so they are shown only when at least one history slot is filled.
        iCount = 0
        ToolV_CoFilter.Items.Clear()                                    ' Alle List-Items löschen und neu füllen ...
        ToolV_CoFilter.Items.Add("Deaktiviert")                         ' 1. Zeile: Vorgabe

        If ASet.f1_Filter01 <> "" Then
            iCount += 1
        End If
        If ASet.f1_Filter02 <> "" Then
            iCount += 1
        End If
        If ASet.f1_Filter03 <> "" Then
            iCount += 1
        End If
        If ASet.f1_Filter04 <> "" Then
            iCount += 1
        End If
        If ASet.f1_Filter05 <> "" Then
            iCount += 1
        End If
        If ASet.f1_Filter06 <> "" Then
            iCount += 1
        End If
        If ASet.f1_Filter07 <> "" Then
            iCount += 1
        End If
        If ASet.f1_Filter08 <> "" Then
            iCount += 1
        End If
        If ASet.f1_Filter09 <> "" Then
            iCount += 1
        End If
        If ASet.f1_Filter00 <> "" Then
            iCount += 1
        End If
        If iCount > 0 Then
            ToolV_CoFilter.Items.Add("Leeren und deaktivieren")
            ToolV_CoFilter.Items.Add("                                          ")
        End If

        If ASet.f1_Filter01 <> "" Then
            ' History slots are listed 01 to 09, then 00. This is newest to oldest, matching the
            ' shift order in Filter_Add.
            ToolV_CoFilter.Items.Add(ASet.f1_Filter01)
        End If

        If ASet.f1_Filter02 <> "" Then
            ToolV_CoFilter.Items.Add(ASet.f1_Filter02)
        End If

        If ASet.f1_Filter03 <> "" Then
            ToolV_CoFilter.Items.Add(ASet.f1_Filter03)
        End If

        If ASet.f1_Filter04 <> "" Then
            ToolV_CoFilter.Items.Add(ASet.f1_Filter04)
        End If

        If ASet.f1_Filter05 <> "" Then
            ToolV_CoFilter.Items.Add(ASet.f1_Filter05)
        End If

        If ASet.f1_Filter06 <> "" Then
            ToolV_CoFilter.Items.Add(ASet.f1_Filter06)
        End If

        If ASet.f1_Filter07 <> "" Then
            ToolV_CoFilter.Items.Add(ASet.f1_Filter07)
        End If

        If ASet.f1_Filter08 <> "" Then
            ToolV_CoFilter.Items.Add(ASet.f1_Filter08)
        End If

        If ASet.f1_Filter09 <> "" Then
            ToolV_CoFilter.Items.Add(ASet.f1_Filter09)
        End If

        If ASet.f1_Filter00 <> "" Then
            ToolV_CoFilter.Items.Add(ASet.f1_Filter00)
        End If

        ' Entries made only of spaces serve as visual separators. Filter_Add rejects text starting
        ' with four spaces, so separators never enter the history.
        ToolV_CoFilter.Items.Add("                                          ")

        ToolV_CoFilter.Items.Add("mit Foto")
        ToolV_CoFilter.Items.Add("mit Links")
        ToolV_CoFilter.Items.Add("mit Ordner")
        ToolV_CoFilter.Items.Add("mit E-Mail")
        ToolV_CoFilter.Items.Add("mit Webadresse")
        ToolV_CoFilter.Items.Add("mit Geburtstag")
        ToolV_CoFilter.Items.Add("mit Bemerkung")
        ' The tag filters are offered only when TagsON is set, here and in the "ohne" and "Tags
        ' (Auswahl)" groups.
        If TagsON Then ToolV_CoFilter.Items.Add("mit Tags")

        ToolV_CoFilter.Items.Add("                             ")
        ToolV_CoFilter.Items.Add("ohne Foto")
        ToolV_CoFilter.Items.Add("ohne Links")
        ToolV_CoFilter.Items.Add("ohne Ordner")
        ToolV_CoFilter.Items.Add("ohne E-Mail")
        ToolV_CoFilter.Items.Add("ohne Webadresse")
        ToolV_CoFilter.Items.Add("ohne Geburtstag")
        ToolV_CoFilter.Items.Add("ohne Bemerkung")
        If TagsON Then ToolV_CoFilter.Items.Add("ohne Tags")

        If ASet.f7_chkTrashNO = False Then
            ToolV_CoFilter.Items.Add("                             ")
            ToolV_CoFilter.Items.Add("ohne Papierkorb")
        End If

        ToolV_CoFilter.Items.Add("                             ")
        ToolV_CoFilter.Items.Add("mit Status")
        ToolV_CoFilter.Items.Add("ohne Status (Neutral)")

        ToolV_CoFilter.Items.Add("                             ")
        ' Status entries use the configured names f7_Status1 to f7_Status8. Filter_Add compares
        ' against their lowercase forms.
        ToolV_CoFilter.Items.Add("mit Status " & ASet.f7_Status1)
        ToolV_CoFilter.Items.Add("mit Status " & ASet.f7_Status2)
        ToolV_CoFilter.Items.Add("mit Status " & ASet.f7_Status3)
        ToolV_CoFilter.Items.Add("mit Status " & ASet.f7_Status4)
        ToolV_CoFilter.Items.Add("mit Status " & ASet.f7_Status5)
        ToolV_CoFilter.Items.Add("mit Status " & ASet.f7_Status6)
        ToolV_CoFilter.Items.Add("mit Status " & ASet.f7_Status7)
        ToolV_CoFilter.Items.Add("mit Status " & ASet.f7_Status8)
        ToolV_CoFilter.Items.Add("                             ")
        ToolV_CoFilter.Items.Add("Verstorben †")

        If ASet.f7_ChkMark Then
            ToolV_CoFilter.Items.Add("                             ")
            ToolV_CoFilter.Items.Add("Geändert")
            ToolV_CoFilter.Items.Add("Geöffnet")
        End If
        ToolV_CoFilter.Items.Add("                             ")
        ToolV_CoFilter.Items.Add("Favoriten")
        If TagsON Then ToolV_CoFilter.Items.Add("Tags (Auswahl)")

        ' Sets the visible row count to the total item count, so the whole list shows without
        ' scrolling.
        ToolV_CoFilter.MaxDropDownItems = ToolV_CoFilter.Items.Count

        If ToolV_CoFilter.Text = "" Then ToolV_CoFilter.Text = "Deaktiviert"    ' Vorgabe keine existierende Textzeile

        Dim iC As Integer = ListGrpAll.Items.Count
        ' The list's item count is taken as the number of filtered records, with separate texts
        ' for none, one and many.
        Select Case iC                    ' Bez Tooltip festlegen: Gefilterte Kontakte
            Case 0
                ToolV_BezOnFilter.Text = "Keinen Datensatz mit dem angegebenen Filter ermittelt ..."
            Case 1
                ToolV_BezOnFilter.Text = "Einen Datensatz mit dem angegebenen Filter ermittelt ..."
            Case Else
                ToolV_BezOnFilter.Text = iC & " Datensätze mit dem angegebenen Filter ermittelt ..."
        End Select

        ' An inactive filter hides the hint and label and restores the normal colour. An active
        ' one is highlighted (dark orange in dark mode, dark red otherwise) and LabFilter is
        ' placed 20 pixels to the right of GrpText.
        If ToolV_CoFilter.Text = "Deaktiviert" Then
            ToolV_BezOnFilter.Visible = False
            ToolV_CoFilter.ForeColor = ASet.f7_Color1
            LabFilter.Visible = False
        Else
            ToolV_BezOnFilter.Visible = True

            If ASet.f1_DarkMode Then
                ToolV_CoFilter.ForeColor = Color.DarkOrange
            Else
                ToolV_CoFilter.ForeColor = Color.DarkRed
            End If
            LabFilter.Left = GrpText.Left + GrpText.Width + 20
            LabFilter.Visible = True
        End If

        CoFilterNoChange = False                    ' Erneut aktivieren, da wir das Control aktualisiert haben ...
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Records a typed filter in the ten-slot history. Empty text, every fixed menu entry and
    ''' separator-like text are rejected, and a text already in any slot is ignored. The comparisons
    ''' are exact and use lowercase literals, so a fixed entry is rejected only in its lowercase
    ''' form: "favoriten" is rejected, but "Favoriten" is not.
    ''' </summary>
    Private Sub Filter_Add(ByVal sFilter As String)

        ' Nur, wenn der Eintrag keine Leere und kein fester Eintrag ist
        If sFilter <> "" And sFilter <> "deaktiviert" And sFilter <> "leeren und deaktivieren" And
            sFilter <> "mit links" And sFilter <> "mit ordner" And sFilter <> "mit foto" And
            sFilter <> "mit e-mail" And sFilter <> "mit webadresse" And sFilter <> "mit geburtstag" And
            sFilter <> "mit bemerkung" And sFilter <> "mit tags" And
            sFilter <> "ohne links" And sFilter <> "ohne ordner" And
            sFilter <> "ohne foto" And sFilter <> "ohne e-mail" And
            sFilter <> "ohne webadresse" And sFilter <> "ohne geburtstag" And
            sFilter <> "ohne bemerkung" And sFilter <> "ohne tags" And
            sFilter <> "mit status " & ASet.f7_Status1.ToLower And
            sFilter <> "ohne status (" & ASet.f7_Status0.ToLower & ")" And
            sFilter <> "mit status " & ASet.f7_Status2.ToLower And
            sFilter <> "mit status " & ASet.f7_Status3.ToLower And
            sFilter <> "mit status " & ASet.f7_Status4.ToLower And
            sFilter <> "mit status " & ASet.f7_Status5.ToLower And
            sFilter <> "mit status " & ASet.f7_Status6.ToLower And
            sFilter <> "mit status " & ASet.f7_Status7.ToLower And
            sFilter <> "mit status " & ASet.f7_Status8.ToLower And
            sFilter <> "mit status" And
            sFilter <> "ohne papierkorb" And
            sFilter <> "verstorben †" And
            sFilter <> "geändert" And
            sFilter <> "geöffnet" And
            sFilter <> "favoriten" And
            sFilter <> "tags (auswahl)" And
            sFilter.StartsWith("----") = False And
            sFilter.StartsWith("    ") = False Then
            ' Wenn schon mal im Items-Object geführt, dann übergehen, ansonsten aufnehmen
            If sFilter = ASet.f1_Filter00 Or sFilter = ASet.f1_Filter09 Or
                sFilter = ASet.f1_Filter08 Or sFilter = ASet.f1_Filter07 Or
                    sFilter = ASet.f1_Filter06 Or sFilter = ASet.f1_Filter05 Or
                        sFilter = ASet.f1_Filter04 Or sFilter = ASet.f1_Filter03 Or
                            sFilter = ASet.f1_Filter02 Or sFilter = ASet.f1_Filter01 Then Exit Sub

            ' Verschieben um einen Platz
            ASet.f1_Filter00 = ASet.f1_Filter09
            ' The shift runs from the oldest slot toward the newest, so each value is copied
            ' before it is overwritten. The previous value of slot 00 is lost.
            ASet.f1_Filter09 = ASet.f1_Filter08
            ASet.f1_Filter08 = ASet.f1_Filter07
            ASet.f1_Filter07 = ASet.f1_Filter06
            ASet.f1_Filter06 = ASet.f1_Filter05
            ASet.f1_Filter05 = ASet.f1_Filter04
            ASet.f1_Filter04 = ASet.f1_Filter03
            ASet.f1_Filter03 = ASet.f1_Filter02
            ASet.f1_Filter02 = ASet.f1_Filter01

            ' The new filter takes slot 01, which Filter_Set lists first.
            ASet.f1_Filter01 = sFilter
        End If
    End Sub
End Class
