' Populates and reacts to the ListGrpAll list view of records: it maps configured field codes to
' record values and column captions, follows selection, double-click, Enter and mouse clicks, and
' re-sorts the list on request. Every handler works on the shared DataIndex, which is read from
' the clicked or selected item's Tag and is 0 when no item is involved. GrpDataString and
' ListGrpAllID are set or cleared alongside DataIndex. Sorting stores the column in ListGrpSort
' and the direction in ListGrpSortAZ, then rebuilds the list through ListGrpAll_Load while
' ListGrpStop blocks a second sort from starting.
Imports System.Drawing.Text
Imports System.Runtime.InteropServices.Marshal
Imports System.Security.Cryptography
Imports System.Windows.Forms

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "L1_MainListGroup"

#Region "L2_ListGrpAll"

    '*************************************************************************************************************************************************
    'Das ist die eigentliche Liste, die unten erscheint
    '*************************************************************************************************************************************************

    Private Sub ListGrpAll_Load_Datsfeld(II As Integer)

        'Zur Anzeige der Datensätze in dem Feld unter der Liste
        DatsFeld1 = "" : DatsFeld2 = "" : DatsFeld3 = "" : DatsFeld4 = "" : DatsFeld5 = "" : DatsFeld6 = ""
        ' All twelve display strings are cleared first, but only DatsFeld1 to DatsFeld6 are
        ' assigned below, so DatsFeld7 to Datsfeld12 are always empty when this routine returns.
        DatsFeld7 = "" : DatsFeld8 = "" : Datsfeld9 = "" : Datsfeld10 = "" : Datsfeld11 = "" : Datsfeld12 = ""

        ' Each of the six column slots is filled from its own setting ASet.f7_FieldN using the
        ' same code table. Codes 2 to 11 select fixed address fields and give the header a fixed
        ' caption. Codes 12 to 29 select the free fields Feld1 to Feld18, captioned with the
        ' matching DataFeldBez text. II indexes ZAH directly, so it must be a valid record index.
        Select Case ASet.f7_Field1
            Case 2 : DatsFeld1 = ZAH(II).Vorname : ColGrpAll1.Text = "Vorname:"
            Case 3 : DatsFeld1 = ZAH(II).Nachname : ColGrpAll1.Text = "Name:"
            Case 4 : DatsFeld1 = ZAH(II).Ortsteil : ColGrpAll1.Text = "Ortsteil:"
            Case 5 : DatsFeld1 = ZAH(II).StrasseNr : ColGrpAll1.Text = "Straße, Nr.:"
            Case 6 : DatsFeld1 = ZAH(II).PLZ_Wohnort : ColGrpAll1.Text = "PLZ:"
            Case 7 : DatsFeld1 = ZAH(II).Wohnort : ColGrpAll1.Text = "Wohnort:"
            Case 8 : DatsFeld1 = ZAH(II).Region : ColGrpAll1.Text = "Land/Region:"
            Case 9 : DatsFeld1 = ZAH(II).Firma : ColGrpAll1.Text = "Firma:"
            Case 10 : DatsFeld1 = ZAH(II).Abteilung : ColGrpAll1.Text = "Abteilung/Büro:"
            Case 11 : DatsFeld1 = ZAH(II).Bank : ColGrpAll1.Text = "Geldinstitut:"

            ' Free fields are offset by 11: code n reads Feld(n-11) and uses caption
            ' DataFeldBez(n-11). For example, code 15 reads Feld4 and shows DataFeldBez4, and code
            ' 29 reads Feld18.
            Case 12 : DatsFeld1 = ZAH(II).Feld1 : ColGrpAll1.Text = DataFeldBez1
            Case 13 : DatsFeld1 = ZAH(II).Feld2 : ColGrpAll1.Text = DataFeldBez2
            Case 14 : DatsFeld1 = ZAH(II).Feld3 : ColGrpAll1.Text = DataFeldBez3
            Case 15 : DatsFeld1 = ZAH(II).Feld4 : ColGrpAll1.Text = DataFeldBez4
            Case 16 : DatsFeld1 = ZAH(II).Feld5 : ColGrpAll1.Text = DataFeldBez5
            Case 17 : DatsFeld1 = ZAH(II).Feld6 : ColGrpAll1.Text = DataFeldBez6
            Case 18 : DatsFeld1 = ZAH(II).Feld7 : ColGrpAll1.Text = DataFeldBez7
            Case 19 : DatsFeld1 = ZAH(II).Feld8 : ColGrpAll1.Text = DataFeldBez8
            Case 20 : DatsFeld1 = ZAH(II).Feld9 : ColGrpAll1.Text = DataFeldBez9
            Case 21 : DatsFeld1 = ZAH(II).Feld10 : ColGrpAll1.Text = DataFeldBez10
            Case 22 : DatsFeld1 = ZAH(II).Feld11 : ColGrpAll1.Text = DataFeldBez11
            Case 23 : DatsFeld1 = ZAH(II).Feld12 : ColGrpAll1.Text = DataFeldBez12
            Case 24 : DatsFeld1 = ZAH(II).Feld13 : ColGrpAll1.Text = DataFeldBez13
            Case 25 : DatsFeld1 = ZAH(II).Feld14 : ColGrpAll1.Text = DataFeldBez14
            Case 26 : DatsFeld1 = ZAH(II).Feld15 : ColGrpAll1.Text = DataFeldBez15
            Case 27 : DatsFeld1 = ZAH(II).Feld16 : ColGrpAll1.Text = DataFeldBez16
            Case 28 : DatsFeld1 = ZAH(II).Feld17 : ColGrpAll1.Text = DataFeldBez17
            Case 29 : DatsFeld1 = ZAH(II).Feld18 : ColGrpAll1.Text = DataFeldBez18
            ' Any other code, such as 0, 1 or anything above 29, empties the value but leaves
            ' ColGrpAll1.Text untouched, so the header keeps whatever caption it had before.
            Case Else : DatsFeld1 = ""
        End Select
        If DatsFeld1 = "" Then : DatsFeld1 = "" : End If

        ' Second slot, same table as the first; it writes DatsFeld2 and the ColGrpAll2 header. An
        ' unmatched code again empties only the value and leaves the header text unchanged.
        Select Case ASet.f7_Field2
            Case 2 : DatsFeld2 = ZAH(II).Vorname : ColGrpAll2.Text = "Vorname:"
            Case 3 : DatsFeld2 = ZAH(II).Nachname : ColGrpAll2.Text = "Name:"
            Case 4 : DatsFeld2 = ZAH(II).Ortsteil : ColGrpAll2.Text = "Ortsteil:"
            Case 5 : DatsFeld2 = ZAH(II).StrasseNr : ColGrpAll2.Text = "Straße, Nr.:"
            Case 6 : DatsFeld2 = ZAH(II).PLZ_Wohnort : ColGrpAll2.Text = "PLZ:"
            Case 7 : DatsFeld2 = ZAH(II).Wohnort : ColGrpAll2.Text = "Wohnort:"
            Case 8 : DatsFeld2 = ZAH(II).Region : ColGrpAll2.Text = "Land/Region:"
            Case 9 : DatsFeld2 = ZAH(II).Firma : ColGrpAll2.Text = "Firma:"
            Case 10 : DatsFeld2 = ZAH(II).Abteilung : ColGrpAll2.Text = "Abteilung/Büro:"
            Case 11 : DatsFeld2 = ZAH(II).Bank : ColGrpAll2.Text = "Geldinstitut:"

            Case 12 : DatsFeld2 = ZAH(II).Feld1 : ColGrpAll2.Text = DataFeldBez1
            Case 13 : DatsFeld2 = ZAH(II).Feld2 : ColGrpAll2.Text = DataFeldBez2
            Case 14 : DatsFeld2 = ZAH(II).Feld3 : ColGrpAll2.Text = DataFeldBez3
            Case 15 : DatsFeld2 = ZAH(II).Feld4 : ColGrpAll2.Text = DataFeldBez4
            Case 16 : DatsFeld2 = ZAH(II).Feld5 : ColGrpAll2.Text = DataFeldBez5
            Case 17 : DatsFeld2 = ZAH(II).Feld6 : ColGrpAll2.Text = DataFeldBez6
            Case 18 : DatsFeld2 = ZAH(II).Feld7 : ColGrpAll2.Text = DataFeldBez7
            Case 19 : DatsFeld2 = ZAH(II).Feld8 : ColGrpAll2.Text = DataFeldBez8
            Case 20 : DatsFeld2 = ZAH(II).Feld9 : ColGrpAll2.Text = DataFeldBez9
            Case 21 : DatsFeld2 = ZAH(II).Feld10 : ColGrpAll2.Text = DataFeldBez10
            Case 22 : DatsFeld2 = ZAH(II).Feld11 : ColGrpAll2.Text = DataFeldBez11
            Case 23 : DatsFeld2 = ZAH(II).Feld12 : ColGrpAll2.Text = DataFeldBez12
            Case 24 : DatsFeld2 = ZAH(II).Feld13 : ColGrpAll2.Text = DataFeldBez13
            Case 25 : DatsFeld2 = ZAH(II).Feld14 : ColGrpAll2.Text = DataFeldBez14
            Case 26 : DatsFeld2 = ZAH(II).Feld15 : ColGrpAll2.Text = DataFeldBez15
            Case 27 : DatsFeld2 = ZAH(II).Feld16 : ColGrpAll2.Text = DataFeldBez16
            Case 28 : DatsFeld2 = ZAH(II).Feld17 : ColGrpAll2.Text = DataFeldBez17
            Case 29 : DatsFeld2 = ZAH(II).Feld18 : ColGrpAll2.Text = DataFeldBez18
            Case Else : DatsFeld2 = ""
        End Select

        ' Third slot, same table; it writes DatsFeld3 and the ColGrpAll3 caption.
        Select Case ASet.f7_Field3
            Case 2 : DatsFeld3 = ZAH(II).Vorname : ColGrpAll3.Text = "Vorname:"
            Case 3 : DatsFeld3 = ZAH(II).Nachname : ColGrpAll3.Text = "Name:"
            Case 4 : DatsFeld3 = ZAH(II).Ortsteil : ColGrpAll3.Text = "Ortsteil:"
            Case 5 : DatsFeld3 = ZAH(II).StrasseNr : ColGrpAll3.Text = "Straße, Nr.:"
            Case 6 : DatsFeld3 = ZAH(II).PLZ_Wohnort : ColGrpAll3.Text = "PLZ:"
            Case 7 : DatsFeld3 = ZAH(II).Wohnort : ColGrpAll3.Text = "Wohnort:"
            Case 8 : DatsFeld3 = ZAH(II).Region : ColGrpAll3.Text = "Land/Region:"
            Case 9 : DatsFeld3 = ZAH(II).Firma : ColGrpAll3.Text = "Firma:"
            Case 10 : DatsFeld3 = ZAH(II).Abteilung : ColGrpAll3.Text = "Abteilung/Büro:"
            Case 11 : DatsFeld3 = ZAH(II).Bank : ColGrpAll3.Text = "Geldinstitut:"

            Case 12 : DatsFeld3 = ZAH(II).Feld1 : ColGrpAll3.Text = DataFeldBez1
            Case 13 : DatsFeld3 = ZAH(II).Feld2 : ColGrpAll3.Text = DataFeldBez2
            Case 14 : DatsFeld3 = ZAH(II).Feld3 : ColGrpAll3.Text = DataFeldBez3
            Case 15 : DatsFeld3 = ZAH(II).Feld4 : ColGrpAll3.Text = DataFeldBez4
            Case 16 : DatsFeld3 = ZAH(II).Feld5 : ColGrpAll3.Text = DataFeldBez5
            Case 17 : DatsFeld3 = ZAH(II).Feld6 : ColGrpAll3.Text = DataFeldBez6
            Case 18 : DatsFeld3 = ZAH(II).Feld7 : ColGrpAll3.Text = DataFeldBez7
            Case 19 : DatsFeld3 = ZAH(II).Feld8 : ColGrpAll3.Text = DataFeldBez8
            Case 20 : DatsFeld3 = ZAH(II).Feld9 : ColGrpAll3.Text = DataFeldBez9
            Case 21 : DatsFeld3 = ZAH(II).Feld10 : ColGrpAll3.Text = DataFeldBez10
            Case 22 : DatsFeld3 = ZAH(II).Feld11 : ColGrpAll3.Text = DataFeldBez11
            Case 23 : DatsFeld3 = ZAH(II).Feld12 : ColGrpAll3.Text = DataFeldBez12
            Case 24 : DatsFeld3 = ZAH(II).Feld13 : ColGrpAll3.Text = DataFeldBez13
            Case 25 : DatsFeld3 = ZAH(II).Feld14 : ColGrpAll3.Text = DataFeldBez14
            Case 26 : DatsFeld3 = ZAH(II).Feld15 : ColGrpAll3.Text = DataFeldBez15
            Case 27 : DatsFeld3 = ZAH(II).Feld16 : ColGrpAll3.Text = DataFeldBez16
            Case 28 : DatsFeld3 = ZAH(II).Feld17 : ColGrpAll3.Text = DataFeldBez17
            Case 29 : DatsFeld3 = ZAH(II).Feld18 : ColGrpAll3.Text = DataFeldBez18
            Case Else : DatsFeld3 = ""
        End Select

        ' Fourth slot, same table; it writes DatsFeld4 and the ColGrpAll4 caption.
        Select Case ASet.f7_Field4
            Case 2 : DatsFeld4 = ZAH(II).Vorname : ColGrpAll4.Text = "Vorname:"
            Case 3 : DatsFeld4 = ZAH(II).Nachname : ColGrpAll4.Text = "Name:"
            Case 4 : DatsFeld4 = ZAH(II).Ortsteil : ColGrpAll4.Text = "Ortsteil:"
            Case 5 : DatsFeld4 = ZAH(II).StrasseNr : ColGrpAll4.Text = "Straße, Nr.:"
            Case 6 : DatsFeld4 = ZAH(II).PLZ_Wohnort : ColGrpAll4.Text = "PLZ:"
            Case 7 : DatsFeld4 = ZAH(II).Wohnort : ColGrpAll4.Text = "Wohnort:"
            Case 8 : DatsFeld4 = ZAH(II).Region : ColGrpAll4.Text = "Land/Region:"
            Case 9 : DatsFeld4 = ZAH(II).Firma : ColGrpAll4.Text = "Firma:"
            Case 10 : DatsFeld4 = ZAH(II).Abteilung : ColGrpAll4.Text = "Abteilung/Büro:"
            Case 11 : DatsFeld4 = ZAH(II).Bank : ColGrpAll4.Text = "Geldinstitut:"

            Case 12 : DatsFeld4 = ZAH(II).Feld1 : ColGrpAll4.Text = DataFeldBez1
            Case 13 : DatsFeld4 = ZAH(II).Feld2 : ColGrpAll4.Text = DataFeldBez2
            Case 14 : DatsFeld4 = ZAH(II).Feld3 : ColGrpAll4.Text = DataFeldBez3
            Case 15 : DatsFeld4 = ZAH(II).Feld4 : ColGrpAll4.Text = DataFeldBez4
            Case 16 : DatsFeld4 = ZAH(II).Feld5 : ColGrpAll4.Text = DataFeldBez5
            Case 17 : DatsFeld4 = ZAH(II).Feld6 : ColGrpAll4.Text = DataFeldBez6
            Case 18 : DatsFeld4 = ZAH(II).Feld7 : ColGrpAll4.Text = DataFeldBez7
            Case 19 : DatsFeld4 = ZAH(II).Feld8 : ColGrpAll4.Text = DataFeldBez8
            Case 20 : DatsFeld4 = ZAH(II).Feld9 : ColGrpAll4.Text = DataFeldBez9
            Case 21 : DatsFeld4 = ZAH(II).Feld10 : ColGrpAll4.Text = DataFeldBez10
            Case 22 : DatsFeld4 = ZAH(II).Feld11 : ColGrpAll4.Text = DataFeldBez11
            Case 23 : DatsFeld4 = ZAH(II).Feld12 : ColGrpAll4.Text = DataFeldBez12
            Case 24 : DatsFeld4 = ZAH(II).Feld13 : ColGrpAll4.Text = DataFeldBez13
            Case 25 : DatsFeld4 = ZAH(II).Feld14 : ColGrpAll4.Text = DataFeldBez14
            Case 26 : DatsFeld4 = ZAH(II).Feld15 : ColGrpAll4.Text = DataFeldBez15
            Case 27 : DatsFeld4 = ZAH(II).Feld16 : ColGrpAll4.Text = DataFeldBez16
            Case 28 : DatsFeld4 = ZAH(II).Feld17 : ColGrpAll4.Text = DataFeldBez17
            Case 29 : DatsFeld4 = ZAH(II).Feld18 : ColGrpAll4.Text = DataFeldBez18
            Case Else : DatsFeld4 = ""
        End Select

        ' Fifth slot, same table; it writes DatsFeld5 and the ColGrpAll5 caption.
        Select Case ASet.f7_Field5
            Case 2 : DatsFeld5 = ZAH(II).Vorname : ColGrpAll5.Text = "Vorname:"
            Case 3 : DatsFeld5 = ZAH(II).Nachname : ColGrpAll5.Text = "Name:"
            Case 4 : DatsFeld5 = ZAH(II).Ortsteil : ColGrpAll5.Text = "Ortsteil:"
            Case 5 : DatsFeld5 = ZAH(II).StrasseNr : ColGrpAll5.Text = "Straße, Nr.:"
            Case 6 : DatsFeld5 = ZAH(II).PLZ_Wohnort : ColGrpAll5.Text = "PLZ:"
            Case 7 : DatsFeld5 = ZAH(II).Wohnort : ColGrpAll5.Text = "Wohnort:"
            Case 8 : DatsFeld5 = ZAH(II).Region : ColGrpAll5.Text = "Land/Region:"
            Case 9 : DatsFeld5 = ZAH(II).Firma : ColGrpAll5.Text = "Firma:"
            Case 10 : DatsFeld5 = ZAH(II).Abteilung : ColGrpAll5.Text = "Abteilung/Büro:"
            Case 11 : DatsFeld5 = ZAH(II).Bank : ColGrpAll5.Text = "Geldinstitut:"

            Case 12 : DatsFeld5 = ZAH(II).Feld1 : ColGrpAll5.Text = DataFeldBez1
            Case 13 : DatsFeld5 = ZAH(II).Feld2 : ColGrpAll5.Text = DataFeldBez2
            Case 14 : DatsFeld5 = ZAH(II).Feld3 : ColGrpAll5.Text = DataFeldBez3
            Case 15 : DatsFeld5 = ZAH(II).Feld4 : ColGrpAll5.Text = DataFeldBez4
            Case 16 : DatsFeld5 = ZAH(II).Feld5 : ColGrpAll5.Text = DataFeldBez5
            Case 17 : DatsFeld5 = ZAH(II).Feld6 : ColGrpAll5.Text = DataFeldBez6
            Case 18 : DatsFeld5 = ZAH(II).Feld7 : ColGrpAll5.Text = DataFeldBez7
            Case 19 : DatsFeld5 = ZAH(II).Feld8 : ColGrpAll5.Text = DataFeldBez8
            Case 20 : DatsFeld5 = ZAH(II).Feld9 : ColGrpAll5.Text = DataFeldBez9
            Case 21 : DatsFeld5 = ZAH(II).Feld10 : ColGrpAll5.Text = DataFeldBez10
            Case 22 : DatsFeld5 = ZAH(II).Feld11 : ColGrpAll5.Text = DataFeldBez11
            Case 23 : DatsFeld5 = ZAH(II).Feld12 : ColGrpAll5.Text = DataFeldBez12
            Case 24 : DatsFeld5 = ZAH(II).Feld13 : ColGrpAll5.Text = DataFeldBez13
            Case 25 : DatsFeld5 = ZAH(II).Feld14 : ColGrpAll5.Text = DataFeldBez14
            Case 26 : DatsFeld5 = ZAH(II).Feld15 : ColGrpAll5.Text = DataFeldBez15
            Case 27 : DatsFeld5 = ZAH(II).Feld16 : ColGrpAll5.Text = DataFeldBez16
            Case 28 : DatsFeld5 = ZAH(II).Feld17 : ColGrpAll5.Text = DataFeldBez17
            Case 29 : DatsFeld5 = ZAH(II).Feld18 : ColGrpAll5.Text = DataFeldBez18
            Case Else : DatsFeld5 = ""
        End Select

        ' Sixth and last slot, same table; it writes DatsFeld6 and the ColGrpAll6 caption. No
        ' setting for a seventh or later slot is read here.
        Select Case ASet.f7_Field6
            Case 2 : DatsFeld6 = ZAH(II).Vorname : ColGrpAll6.Text = "Vorname:"
            Case 3 : DatsFeld6 = ZAH(II).Nachname : ColGrpAll6.Text = "Name:"
            Case 4 : DatsFeld6 = ZAH(II).Ortsteil : ColGrpAll6.Text = "Ortsteil:"
            Case 5 : DatsFeld6 = ZAH(II).StrasseNr : ColGrpAll6.Text = "Straße, Nr.:"
            Case 6 : DatsFeld6 = ZAH(II).PLZ_Wohnort : ColGrpAll6.Text = "PLZ:"
            Case 7 : DatsFeld6 = ZAH(II).Wohnort : ColGrpAll6.Text = "Wohnort:"
            Case 8 : DatsFeld6 = ZAH(II).Region : ColGrpAll6.Text = "Land/Region:"
            Case 9 : DatsFeld6 = ZAH(II).Firma : ColGrpAll6.Text = "Firma:"
            Case 10 : DatsFeld6 = ZAH(II).Abteilung : ColGrpAll6.Text = "Abteilung/Büro:"
            Case 11 : DatsFeld6 = ZAH(II).Bank : ColGrpAll6.Text = "Geldinstitut:"

            Case 12 : DatsFeld6 = ZAH(II).Feld1 : ColGrpAll6.Text = DataFeldBez1
            Case 13 : DatsFeld6 = ZAH(II).Feld2 : ColGrpAll6.Text = DataFeldBez2
            Case 14 : DatsFeld6 = ZAH(II).Feld3 : ColGrpAll6.Text = DataFeldBez3
            Case 15 : DatsFeld6 = ZAH(II).Feld4 : ColGrpAll6.Text = DataFeldBez4
            Case 16 : DatsFeld6 = ZAH(II).Feld5 : ColGrpAll6.Text = DataFeldBez5
            Case 17 : DatsFeld6 = ZAH(II).Feld6 : ColGrpAll6.Text = DataFeldBez6
            Case 18 : DatsFeld6 = ZAH(II).Feld7 : ColGrpAll6.Text = DataFeldBez7
            Case 19 : DatsFeld6 = ZAH(II).Feld8 : ColGrpAll6.Text = DataFeldBez8
            Case 20 : DatsFeld6 = ZAH(II).Feld9 : ColGrpAll6.Text = DataFeldBez9
            Case 21 : DatsFeld6 = ZAH(II).Feld10 : ColGrpAll6.Text = DataFeldBez10
            Case 22 : DatsFeld6 = ZAH(II).Feld11 : ColGrpAll6.Text = DataFeldBez11
            Case 23 : DatsFeld6 = ZAH(II).Feld12 : ColGrpAll6.Text = DataFeldBez12
            Case 24 : DatsFeld6 = ZAH(II).Feld13 : ColGrpAll6.Text = DataFeldBez13
            Case 25 : DatsFeld6 = ZAH(II).Feld14 : ColGrpAll6.Text = DataFeldBez14
            Case 26 : DatsFeld6 = ZAH(II).Feld15 : ColGrpAll6.Text = DataFeldBez15
            Case 27 : DatsFeld6 = ZAH(II).Feld16 : ColGrpAll6.Text = DataFeldBez16
            Case 28 : DatsFeld6 = ZAH(II).Feld17 : ColGrpAll6.Text = DataFeldBez17
            Case 29 : DatsFeld6 = ZAH(II).Feld18 : ColGrpAll6.Text = DataFeldBez18
            Case Else : DatsFeld6 = ""
        End Select

    End Sub

    ''' <summary>
    ''' Double-click opens the chosen record: DataIndex and GrpDataString are set first, then
    ''' Tree_Select reads the record, Menu_Set updates the menus and Status_Set updates the status
    ''' bar. With errors suppressed, those three calls still run even if reading the selection
    ''' fails.
    ''' </summary>
    Private Sub ListGrpAll_DoubleClick(sender As Object, e As EventArgs) Handles ListGrpAll.DoubleClick
        On Error Resume Next
        ' The item's Tag holds the record's index into DATA. Replace strips every "*" from the
        ' record's BEZ text, wherever it occurs; for example, "Meier*" becomes "Meier". The star
        ' marks a record that is being edited.
        If ListGrpAll.SelectedItems(0) IsNot Nothing Then : DataIndex = ListGrpAll.SelectedItems(0).Tag
            GrpDataString = Replace(DATA(DataIndex).BEZ, "*", "") 'Ersetzt den Stern, wenn Datensatz in Bearbeitung
            Else : DataIndex = 0
        End If
        ' Tree_Select works on the current DataIndex, so the assignment above must come first.
        ' When nothing was selected, DataIndex has been reset to 0 before this call.
        Tree_Select()                       'Datensatzeinleseroutine für ..._Click und ..._KeyPress
        Menu_Set()                          'Menüpunkte aktivieren und deaktivieren
        Status_Set()
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The event fires for each item whose selection state changes. An item gaining selection loads
    ''' its data, and an item losing selection clears the shared state. Menu_FileOGT(True) runs in
    ''' both cases.
    ''' </summary>
    Private Sub ListGrpAll_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListGrpAll.ItemSelectionChanged
        On Error Resume Next
        If e.IsSelected = True Then
            ' Clearing the file image, file name and file date in the status strip first means
            ' nothing from the previously selected record is still shown while the new address
            ' loads.
            Status1_File.Image = Nothing : Status1_File.Text = "" : Status1_FileDate.Text = "" : DataIndex = e.Item.Tag
            ' ListGrpAllID is the 1-based row position: the first row has ItemIndex 0 and gives 1.
            ' The value 0 is kept for "no row selected", as set in the Else branch.
            ListGrpAllID = e.ItemIndex + 1
            ' Here the text comes from the list item rather than from DATA, and TrimEnd removes
            ' only trailing stars; for example, "Mü*ller*" becomes "Mü*ller". The double-click
            ' handler instead removes every star from DATA(DataIndex).BEZ.
            GrpDataString = e.Item.Text.TrimEnd("*") 'Der * wird wieder weggeschnitten, wenn der Datensatz in Bearbeitung ist.
            ' ListFile_Load_Adress gets the freshly set DataIndex. WhatCopyToClipBoard = 1 then
            ' makes the copy button act on the address, as its new tooltip says.
            ListFile_Load_Adress(DataIndex)
            WhatCopyToClipBoard = 1
            BMenu_Copy.ToolTipText = "Anschrift in die Zwischenablage kopieren ..."
            ' The record shortcut and its separator are shown only while an item is selected. The
            ' favourite symbol is hidden in both branches.
            SymbolBlatt_GoData.Visible = True : SymbolBlatt_SepT8.Visible = True : SymbolBlatt_IsFav.Visible = False
            Status_Set()
        Else
            ' Deselection, including a move of the selection to another row, hides the record
            ' shortcut. It then resets DataIndex, ListGrpAllID and GrpDataString to 0 or empty, so
            ' later handlers see "no record".
            SymbolBlatt_GoData.Visible = False : SymbolBlatt_SepT8.Visible = False : SymbolBlatt_IsFav.Visible = False
            DataIndex = 0 : ListGrpAllID = 0 : GrpDataString = ""
            Status_Set()
        End If
        ' Runs after either branch so the file, folder, computer and page symbols match the new
        ' DataIndex.
        Menu_FileOGT(True)
        On Error GoTo 0
    End Sub

    Private Sub ListGrpAll_Click(sender As Object, e As EventArgs) Handles ListGrpAll.Click
        ' A plain click only resets the progress animation. Record data is loaded by
        ' ItemSelectionChanged, not here.
        Ani_InfoNull()                      'Auffüllungsbalken aktivieren und alle anderen deaktivieren Datensätze NEU, Bearbeiten, Anhängen, Öffnen, Senden, Anbieten
    End Sub

    Private Sub ListGrpAll_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ListGrpAll.KeyPress
        ' Character 13 is Enter. Marking it handled keeps the list view from processing the key
        ' further. Unlike the double-click, Enter does not read the selection again or call
        ' Menu_Set; it relies on the DataIndex already set by ItemSelectionChanged.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            Tree_Select()
            Status_Set()
        End If
    End Sub

    '************************************************************************
    'Sortieren der ListGrpAll nach Klick auf die Spaltentitelzeile
    '************************************************************************
    Private Sub ListGrpAll_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListGrpAll.ColumnClick
        ' Sorting runs only on a non-empty list, only when no other sort is running, and only for
        ' header columns 0 to 12. ListGrpStop stays True for the whole reload, so clicks that
        ' arrive meanwhile are ignored.
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False And e.Column < 13 Then
            ListGrpStop = True : Me.Cursor = Cursors.WaitCursor
            ' Clicking the current sort column again flips ListGrpSortAZ. Clicking a different
            ' column always starts with ListGrpSortAZ = False. For example, with column 1 active,
            ' clicking column 3 sets False and a second click on column 3 sets True.
            If e.Column = ListGrpSort Then : If ListGrpSortAZ = True Then : ListGrpSortAZ = False : Else : ListGrpSortAZ = True : End If : Else : ListGrpSortAZ = False : End If
            ListGrpSort = e.Column
            ' The reload reads ListGrpSort and ListGrpSortAZ, so both must be stored before this
            ' call. ListGrpAll.Tag is passed on as the argument that says what to load.
            ListGrpAll_Load(ListGrpAll.Tag)
            ListGrpStop = False : Me.Cursor = Cursors.Default
        End If
    End Sub

    '************************************************************************************
    '<<<<<<<<<<<< L1: AlleAnzeigen >>>>>>>>>>>>>  ListGrpAll / ContextG / XMeni
    '************************************************************************************
    Private Sub ListGrpAll_MouseDown(sender As Object, e As MouseEventArgs) Handles ListGrpAll.MouseDown
        ' A right click decides which menu opens. A row whose Tag is within 1 to DataSumme gets
        ' the record menu XMenu, while empty space or an out-of-range index gets the list menu
        ' ContextG. Menu_Set runs only after DataIndex is known, so the enabled entries match the
        ' row under the pointer.
        If e.Button = MouseButtons.Right Then
            Dim CUR = ListGrpAll.GetItemAt(e.X, e.Y)
            If CUR IsNot Nothing Then : DataIndex = CUR.Tag : Else : DataIndex = 0 : End If
            Menu_Set() 'Aktiviert oder Deaktiviert Symbole und Menüs
            ' The folder symbol and the folder menu entry are hidden before either context menu
            ' appears.
            SymbolBlatt_GoFolder.Visible = False : BMenu_GoFolder.Visible = False
            If DataIndex > 0 And DataIndex <= DataSumme Then
                Menu_FileOGT(True) 'aktiviert oder deaktiviert Symbole Datei, Ordner, Computer, Seite
                ' Cursor.Position is in screen coordinates, which Show expects here. e.X and e.Y
                ' are relative to the list and serve only for GetItemAt.
                XMenu.Show(Cursor.Position.X, Cursor.Position.Y)
                SymbolBlatt_GoData.Visible = True : SymbolBlatt_SepT8.Visible = True
            Else
                SymbolBlatt_Lnk.Visible = False : SymbolBlatt_GoData.Visible = False : SymbolBlatt_SepT8.Visible = False
                ContextG.Show(Cursor.Position.X, Cursor.Position.Y)
            End If
        Else
            ' Other buttons repeat the hit test without the DataSumme range check. Any row under
            ' the pointer sets DataIndex from its Tag and shows the record shortcut, and Menu_Set
            ' then runs for either outcome.
            Dim CUR = ListGrpAll.GetItemAt(e.X, e.Y)
            If CUR IsNot Nothing Then : DataIndex = CUR.Tag
                Menu_FileOGT(True)
                SymbolBlatt_GoData.Visible = True : SymbolBlatt_SepT8.Visible = True
            Else : DataIndex = 0
                SymbolBlatt_Lnk.Visible = False : SymbolBlatt_GoData.Visible = False : SymbolBlatt_SepT8.Visible = False
            End If
            Menu_Set()
        End If
        ' Runs for every mouse button, after the menus and DataIndex have been updated.
        Ani_InfoNull() 'Auffüllungsbalken aktivieren und alle anderen deaktivieren Datensätze NEU, Bearbeiten, Anhängen, Öffnen, Senden, Anbieten
    End Sub

    ''' <summary>
    ''' Sorts with a column and direction given by the caller instead of toggling them. The column
    ''' limit of the header-click handler is not checked. The same ListGrpStop guard and wait cursor
    ''' apply while ListGrpAll_Load rebuilds the list.
    ''' </summary>
    Private Sub ListGrpSort_ContextG(sIndex As Integer, sIndexAZ As Boolean)
        If ListGrpAll.Items.Count > 0 And ListGrpStop = False Then
            ListGrpStop = True : Me.Cursor = Cursors.WaitCursor
            ListGrpSort = sIndex : ListGrpSortAZ = sIndexAZ
            ListGrpAll_Load(ListGrpAll.Tag) 'ListGrpAll anzeigen
            ListGrpStop = False : Me.Cursor = Cursors.Default
        End If
    End Sub

#End Region

#End Region

End Class
