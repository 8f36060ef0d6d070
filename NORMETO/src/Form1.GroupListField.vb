Imports System.Drawing.Printing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the sort key for the record at slot ZAHAnz from the field picked by uFeld: 2 to 11 are
    ''' fixed fields, 12 to 29 are custom fields Feld1 to Feld18, and any other value falls back to
    ''' DATA(I).BEZ. uFeldArt matters only for the custom fields. Each call writes at most one slot,
    ''' in SOR or in SOI, and SortInteger says which one.
    ''' </summary>
    Private Sub ListGrpAll_Load_Feld(ByVal uFeld As Integer, ByVal uFeldArt As Integer, ByVal I As Integer)

        ' Reset first so a numeric key from the previous record does not leave the flag True for a
        ' text field.
        SortInteger = False

        Select Case uFeld

            ' Cases 2 to 11 copy one text field into SOR and leave SortInteger False from the
            ' reset above. An empty field writes nothing, so the preset "" sorts ahead of every
            ' filled value: first names "Eva", "" and "Anna" come out as "", "Anna", "Eva"
            ' ascending.
            Case 2
                If ZAH(ZAHAnz).Vorname <> "" _
                Then SOR(ZAHAnz) = ZAH(ZAHAnz).Vorname

            ' Array.Sort in the caller is not a stable sort, so records with equal surnames can
            ' end up in any order relative to each other.
            Case 3
                If ZAH(ZAHAnz).Nachname <> "" _
                Then SOR(ZAHAnz) = ZAH(ZAHAnz).Nachname

            Case 4
                If ZAH(ZAHAnz).Ortsteil <> "" _
                Then SOR(ZAHAnz) = ZAH(ZAHAnz).Ortsteil

            ' StrasseNr is compared as text, character by character, so "Weg 10" sorts before "Weg
            ' 9".
            Case 5
                If ZAH(ZAHAnz).StrasseNr <> "" _
                Then SOR(ZAHAnz) = ZAH(ZAHAnz).StrasseNr

            Case 6
                ' Numeric postcodes sort by value, so 9000 comes before 10115. As text, "10115"
                ' comes before "9000" because "1" sorts before "9".
                If SortZahl = True Then

                    ' An empty postcode becomes 0, so it sorts ahead of every positive postcode.
                    ' The string is converted implicitly to Integer, which drops leading zeros:
                    ' "01067" becomes 1067.
                    If ZAH(ZAHAnz).PLZ_Wohnort <> "" AndAlso IsZahl(ZAH(ZAHAnz).PLZ_Wohnort) = True _
                    Then SOI(ZAHAnz) = ZAH(ZAHAnz).PLZ_Wohnort _
                    Else SOI(ZAHAnz) = 0

                    ' The flag is set even when SOI got 0. The caller then counts the SOI slots
                    ' above 0 and sorts only if there is at least one. If every postcode was empty
                    ' or rejected, no sort happens and the rows keep data order.
                    SortInteger = True

                Else

                    ' Text mode keeps leading zeros. The empty string sorts before any other
                    ' postcode.
                    If ZAH(ZAHAnz).PLZ_Wohnort <> "" _
                    Then SOR(ZAHAnz) = ZAH(ZAHAnz).PLZ_Wohnort _
                    Else SOR(ZAHAnz) = ""

                    SortInteger = False

                End If

            Case 7
                If ZAH(ZAHAnz).Wohnort <> "" _
                Then SOR(ZAHAnz) = ZAH(ZAHAnz).Wohnort

            Case 8
                If ZAH(ZAHAnz).Region <> "" _
                Then SOR(ZAHAnz) = ZAH(ZAHAnz).Region

            ' The caller fills ZAH Firma and Abteilung from the gFirma and gAbteilung fields of
            ' DATA, so these two cases sort by those source fields.
            Case 9
                If ZAH(ZAHAnz).Firma <> "" _
                Then SOR(ZAHAnz) = ZAH(ZAHAnz).Firma

            Case 10
                If ZAH(ZAHAnz).Abteilung <> "" _
                Then SOR(ZAHAnz) = ZAH(ZAHAnz).Abteilung

            Case 11
                If ZAH(ZAHAnz).Bank <> "" _
                Then SOR(ZAHAnz) = ZAH(ZAHAnz).Bank

            Case 12

                ' For the custom fields, uFeldArt 1 means text, 2 means number and 3 means date.
                ' Any other value writes neither SOR nor SOI.
                Select Case uFeldArt

                    ' The empty case writes "" explicitly, which equals the caller's preset. Empty
                    ' values therefore come first in ascending order and last once the caller
                    ' reverses the array for ListGrpSortAZ.
                    Case 1
                        If ZAH(ZAHAnz).Feld1 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld1 _
                        Else SOR(ZAHAnz) = ""

                    ' When the caller's On Error Resume Next is active, a conversion that throws
                    ' leaves this sub at once and the caller carries on after the call.
                    ' SortInteger then stays False for that record, and SOI keeps the preset 0.
                    Case 2
                        ' Example: three records holding "7", "" and "12", with IsZahl accepting
                        ' both numbers, give SOI values 7, 0 and 12. The caller counts two keys
                        ' above 0, sorts, and lists the records as 0, 7, 12 ascending.
                        If ZAH(ZAHAnz).Feld1 <> "" Then

                            ' IsZahl guards the implicit String-to-Integer conversion. Text that
                            ' fails it and an empty field both become 0, so they sort together
                            ' with real zeros.
                            If IsZahl(ZAH(ZAHAnz).Feld1) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld1 _
                            Else SOI(ZAHAnz) = 0

                        Else

                            SOI(ZAHAnz) = 0

                        End If
                        ' Set after both branches, so the caller sorts SOI for this field even
                        ' when the value fell back to 0.
                        SortInteger = True

                    Case 3
                        ' The date goes into SOR as text with SortInteger left False. The order is
                        ' chronological only as far as the string from ListGrpAll_Load_FeldDate
                        ' compares in date order.
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld1)

                End Select

            ' Cases 13 to 29 repeat case 12 for Feld2 to Feld18. The field number is uFeld minus
            ' 11, so uFeld 20 reads Feld9.
            Case 13

                ' As in case 12, a uFeldArt outside 1 to 3 leaves SOR at "" and SOI at 0 with
                ' SortInteger False, so every record gets the same empty text key.
                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld2 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld2 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld2 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld2) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld2 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        ' Every record in one load reaches this sub with the same uFeld and
                        ' uFeldArt, because the caller passes the same f7_Field and f7_FieldTyp
                        ' setting for each record. All records therefore take the same branch and
                        ' set SortInteger alike, apart from a record whose conversion failed.
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld2)

                End Select

            Case 14

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld3 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld3 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld3 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld3) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld3 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld3)

                End Select

            Case 15

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld4 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld4 _
                        Else SOR(ZAHAnz) = ""
                    Case 2
                        If ZAH(ZAHAnz).Feld4 <> "" Then

                            ' The caller right-aligns any detail column whose field type is 2,
                            ' matching the numeric keys built in this branch.
                            If IsZahl(ZAH(ZAHAnz).Feld4) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld4 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld4)

                End Select

            Case 16

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld5 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld5 _
                        Else SOR(ZAHAnz) = ""
                    Case 2
                        If ZAH(ZAHAnz).Feld5 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld5) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld5 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld5)

                End Select

            Case 17

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld6 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld6 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld6 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld6) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld6 _
                            Else SOI(ZAHAnz) = 0
                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld6)

                End Select

            Case 18

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld7 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld7 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld7 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld7) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld7 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld7)

                End Select

            Case 19

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld8 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld8 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld8 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld8) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld8 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    ' Date and text keys both sort through Array.Sort on the String array SOR,
                    ' which uses the default culture-aware string comparison, not ordinal order.
                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld8)

                End Select

            Case 20

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld9 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld9 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld9 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld9) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld9 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    ' The date key is whatever string ListGrpAll_Load_FeldDate returns for Feld9,
                    ' including for an empty field. No empty check is made here, unlike the text
                    ' and number branches.
                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld9)

                End Select

            Case 21

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld10 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld10 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld10 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld10) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld10 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld10)

                End Select

            Case 22

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld11 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld11 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld11 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld11) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld11 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld11)

                End Select

            Case 23

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld12 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld12 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld12 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld12) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld12 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld12)

                End Select

            Case 24

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld13 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld13 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld13 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld13) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld13 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld13)

                End Select

            Case 25

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld14 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld14 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld14 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld14) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld14 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld14)

                End Select

            Case 26

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld15 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld15 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld15 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld15) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld15 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld15)

                End Select

            Case 27

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld16 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld16 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld16 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld16) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld16 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld16)

                End Select

            Case 28

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld17 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld17 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld17 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld17) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld17 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        ' Only the number branches and the numeric postcode branch set this flag.
                        ' That is what makes the caller use Array.Sort(SOI, ZAH, 1, ZAHAnz)
                        ' instead of the SOR sort.
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld17)

                End Select

            ' Feld18 is the last custom field, so any uFeld of 30 or above falls through to Case
            ' Else.
            Case 29

                Select Case uFeldArt

                    Case 1
                        If ZAH(ZAHAnz).Feld18 <> "" _
                        Then SOR(ZAHAnz) = ZAH(ZAHAnz).Feld18 _
                        Else SOR(ZAHAnz) = ""

                    Case 2
                        If ZAH(ZAHAnz).Feld18 <> "" Then

                            If IsZahl(ZAH(ZAHAnz).Feld18) = True _
                            Then SOI(ZAHAnz) = ZAH(ZAHAnz).Feld18 _
                            Else SOI(ZAHAnz) = 0

                        Else
                            SOI(ZAHAnz) = 0
                        End If
                        SortInteger = True

                    Case 3
                        SOR(ZAHAnz) = ListGrpAll_Load_FeldDate(ZAH(ZAHAnz).Feld18)

                End Select

            Case Else
                SOR(ZAHAnz) = DATA(I).BEZ

        End Select

    End Sub


End Class
