' Keeps a field-group list view in step with the label being edited, and keeps links between
' database records two-way. ListFeld_Item maps a group or counter name to the tag of a list item
' and marks that item. The selection and mouse-up handlers record the chosen tag and 1-based
' index, then move focus to that group's tab. The isStart flag gates those handlers, and MouseUp
' clears it while it moves focus. Database_SetLnk adds missing back links for one record, then
' Database_SetLnk_Check drops every link that is not returned by its target.
Imports NORMETO.Grund


Partial Public Class Form2
    Inherits Form

#Region "Deklaration"

    'Global


#End Region


#Region "ListFeld"

    ''' <summary>
    ''' Marks the list item whose Tag matches the given label name. Each counter name is reduced to
    ''' its group, so "pMANZ3" selects the item tagged "pMobil". Names with no Case, such as
    ''' "pMobil" itself, pass through unchanged. An empty name only clears the selection.
    ''' </summary>
    Private Sub ListFeld_Item(ListFeldItem As String)
        Dim TabItem As Integer
        Dim TabIx As Integer

        If (ListFeld.Items.Count > 0 And isStart = True) Then

            ' Repeated calls with the same name return early. "Foto" resets the memo below, so
            ' every "Foto" call runs again.
            If MerkListFeld = ListFeldItem Then
                Return
            Else
                MerkListFeld = ListFeldItem
            End If

            Select Case ListFeldItem
                Case ""

                    ListFeldItem = ""

                Case "Privat"

                    ListFeldItem = "pTelefon"

                Case "Geschäftlich"

                    ListFeldItem = "gTelefon"

                Case "Bank"

                    ListFeldItem = "Bank"

                Case "Other"

                    ListFeldItem = "Geburtstag"

                Case "Zusatz-A"

                    ListFeldItem = "Feld1"


                Case "Zusatz-B"

                    ListFeldItem = "Feld7"


                Case "Zusatz-C"

                    ListFeldItem = "Feld13"


                Case "Foto"

                    ListFeldItem = "FotoName"

                    MerkListFeld = ""


                Case "pTANZ1", "pTANZ2", "pTANZ3", "pTANZ4", "pTANZ5", "pTANZ6", "pTANZ7", "pTANZ8", "pTANZ9", "pTANZ10"

                    ListFeldItem = "pTelefon"


                Case "pMANZ1", "pMANZ2", "pMANZ3", "pMANZ4", "pMANZ5", "pMANZ6", "pMANZ7", "pMANZ8", "pMANZ9", "pMANZ10"

                    ListFeldItem = "pMobil"


                Case "pEANZ1", "pEANZ2", "pEANZ3", "pEANZ4", "pEANZ5", "pEANZ6", "pEANZ7", "pEANZ8", "pEANZ9", "pEANZ10"

                    ListFeldItem = "pEmail"


                Case "pWANZ1", "pWANZ2", "pWANZ3", "pWANZ4", "pWANZ5", "pWANZ6", "pWANZ7", "pWANZ8", "pWANZ9", "pWANZ10"

                    ListFeldItem = "pWeb"


                Case "gTANZ1", "gTANZ2", "gTANZ3", "gTANZ4", "gTANZ5", "gTANZ6", "gTANZ7", "gTANZ8", "gTANZ9", "gTANZ10"

                    ListFeldItem = "gTelefon"


                Case "gMANZ1", "gMANZ2", "gMANZ3", "gMANZ4", "gMANZ5", "gMANZ6", "gMANZ7", "gMANZ8", "gMANZ9", "gMANZ10"

                    ListFeldItem = "gMobil"


                Case "gEANZ1", "gEANZ2", "gEANZ3", "gEANZ4", "gEANZ5", "gEANZ6", "gEANZ7", "gEANZ8", "gEANZ9", "gEANZ10"

                    ListFeldItem = "gEmail"


                Case "gWANZ1", "gWANZ2", "gWANZ3", "gWANZ4", "gWANZ5", "gWANZ6", "gWANZ7", "gWANZ8", "gWANZ9", "gWANZ10"

                    ListFeldItem = "gWeb"

            End Select


            If ListFeldItem <> "" Then

                For TabItem = 0 To ListFeld.Items.Count - 1 'Anzahl Listview Einträge

                    ListFeld.Items(TabItem).Selected = False

#Disable Warning BC42016 ' Impliziter Konvert. von "Object" in "String".
                    If ListFeld.Items(TabItem).Tag.ToString() = ListFeldItem Then 'Listview Tag gleich aktueller LableName
#Enable Warning BC42016 ' Impliziter Konvert. von "Object" in "String".

                        ' TabIx is 1-based so that 0 can mean "no matching tag". When nothing
                        ' matches, it keeps its initial value of 0 and no item is marked.
                        TabIx = TabItem + 1

                        Exit For
                    End If
                Next
            Else
                TabIx = 0
                For TabItem = 0 To ListFeld.Items.Count - 1 'Anzahl Listview Einträge

                    ListFeld.Items(TabItem).Selected = False
                Next
            End If

            ' The images are refreshed before the new item gets the second-to-last image of
            ' RegisterImages. Otherwise the refresh would overwrite that marker.
            ListFeld_RefreshImage()

            If TabIx > 0 Then

                If Not ListFeld.Items(TabIx - 1).Selected Then

                    ListFeld.Items(TabIx - 1).ImageIndex = RegisterImages.Images.Count - 2
                    ListFeld.Items(TabIx - 1).Selected = True 'neuen Eintrag aktivieren
                    ListFeld.Items(TabIx - 1).Focused = True
                    ListFeld.EnsureVisible(TabIx - 1)

                End If

            End If

        End If

    End Sub

    Private Sub ListFeld_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListFeld.ItemSelectionChanged

        ' Errors, such as a Nothing Tag, are swallowed for the whole handler.
        On Error Resume Next

        ' Selection changes are ignored while isStart is False. ListFeld_MouseUp clears isStart
        ' during its focus calls so that they do not re-enter this handler.
        If isStart = False Then
            Return
        End If

        If e.IsSelected Then

#Disable Warning BC42016 ' Impliziter Konvert. von "Object" in "String".
            DataTag = e.Item.Tag.ToString()
#Enable Warning BC42016 ' Impliziter Konvert. von "Object" in "String".
            ' The index is stored 1-based, so 0 can mean "nothing selected". That is the value set
            ' on deselection below.
            ListFeldIndex = e.Item.Index + 1

            If AniBreakRun = False Then
                AniZZ = 0
                Animation_ListFeld()
            End If

        Else
            ' "Nichts" is not empty, so MouseUp's tag test passes on deselection. The index of 0
            ' still stops it there.
            DataTag = "Nichts"
            ListFeldIndex = 0
        End If

        On Error GoTo 0

    End Sub

    Private Sub ListFeld_MouseUp(sender As Object, e As MouseEventArgs) Handles ListFeld.MouseUp

        On Error Resume Next

        ListFeld_RefreshImage()

        If DataTag <> "" And DataMerk <> DataTag Then

            ' The 1-based index must refer to an existing item, because it is used as
            ' ListFeldIndex - 1 below.
            If ListFeldIndex > 0 And ListFeldIndex <= ListFeld.Items.Count Then

                ' Remembering the tag means a second click on the same item does not repeat the
                ' tab switch.
                DataMerk = DataTag

                If ListFeldIndex > 0 Then ListFeld.Items(ListFeldIndex - 1).EnsureVisible()

                isStart = False
                ' TabListFeldNoMark is True only for the span of the two focus calls.
                TabListFeldNoMark = True
                ListFeld.FocusedItem.ImageIndex = RegisterImages.Images.Count - 2
                TabsFocusRegister()
                TabsFocusInhalt(True)
                TabListFeldNoMark = False
                isStart = True

            End If

        End If

        On Error GoTo 0

    End Sub

#End Region


#Region "Database"
    ''' <summary>
    ''' Runs only while LinkEdit is True. For each link of record dIndex, the record it names is
    ''' given a back link if it has none. Example: A links to B and B has no link to A, so B gets an
    ''' entry "A" with Whois "&gt;&gt;&gt;&gt;&gt;&gt;" and a new timestamp. Records with the same
    ''' BEZ as dIndex are skipped.
    ''' </summary>
    Private Sub Database_SetLnk(ByVal dIndex As Integer)

        If LinkEdit = True Then

            Dim iA As Integer
            Dim iB As Integer
            Dim iC As Integer
            Dim MerkLink As Integer

            MerkLink = DATA(dIndex).iLNK

            For iC = 1 To MerkLink

                ' DATA and ILINK are used 1-based, from 1 to DataSumme and from 1 to iLNK, so slot
                ' 0 is never read.
                For iA = 1 To DataSumme

                    If DATA(dIndex).BEZ <> DATA(iA).BEZ Then

                        If DATA(dIndex).ILINK(iC).Name = DATA(iA).BEZ Then

                            iB = 0

                            For i = 1 To DATA(iA).iLNK

                                If DATA(dIndex).BEZ = DATA(iA).ILINK(i).Name Then

                                    iB = i
                                    Exit For

                                End If

                            Next

                            If iB = 0 Then

                                DATA(iA).iLNK = DATA(iA).iLNK + 1

                                ' ReDim Preserve grows the array to the new count and keeps the
                                ' existing links. The new last slot receives the back link.
                                ReDim Preserve DATA(iA).ILINK(DATA(iA).iLNK)

                                DATA(iA).ILINK(DATA(iA).iLNK).Name = DATA(dIndex).BEZ
                                DATA(iA).ILINK(DATA(iA).iLNK).Whois = ">>>>>>"

                                ' The stamp is 14 digits, from year down to second.
                                DATA(iA).DAT = Format(Now, "yyyyMMddHHmmss")

                            End If

                        End If

                    End If

                Next

            Next

            Database_SetLnk_Check()

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds every record's link list, keeping only the links that Database_CheckLnkExists
    ''' confirms as mutual. Example: A links B and C, B links A, C has no link to A; A's list
    ''' becomes just B and its stamp is updated. Records are changed in order, so a removal in an
    ''' earlier record can affect the checks for later ones.
    ''' </summary>
    Private Sub Database_SetLnk_Check()

        Dim iA As Integer
        Dim iB As Integer
        Dim iC As Integer
        Dim MerkLink As Integer
        Dim ILINK() As Grund.LLLLL

        For iA = 1 To DataSumme

            MerkLink = DATA(iA).iLNK

            If DATA(iA).iLNK > 0 Then

                iC = 0

                ' The temporary array starts with only slot 0, which stays empty, matching the
                ' 1-based layout.
                ReDim ILINK(iC)

                For iB = 1 To DATA(iA).iLNK

                    If Database_CheckLnkExists(DATA(iA).BEZ, DATA(iA).ILINK(iB).Name) = True Then

                        iC = iC + 1

                        ReDim Preserve ILINK(iC)
                        ILINK(iC) = DATA(iA).ILINK(iB)

                    End If

                Next

                If iC > 0 Then

                    DATA(iA).iLNK = iC
                    ReDim DATA(iA).ILINK(DATA(iA).iLNK)
                    DATA(iA).ILINK = ILINK

                Else

                    DATA(iA).iLNK = 0
                    ReDim DATA(iA).ILINK(DATA(iA).iLNK)

                End If

            End If

            ' The stamp changes only when the link count changed. A list that is filtered but
            ' keeps its size does not change the stamp.
            If MerkLink <> DATA(iA).iLNK Then
                DATA(iA).DAT = Format(Now, "yyyyMMddHHmmss")
            End If

        Next

    End Sub

    ''' <summary>
    ''' Returns True only when a record whose BEZ equals LnkName exists and lists DataBez among its
    ''' links. When several records share that BEZ, only the first one is checked.
    ''' </summary>
    Private Function Database_CheckLnkExists(ByVal DataBez As String, ByVal LnkName As String) As Boolean

        Dim iA As Integer
        Dim iB As Integer = 0

        For iA = 1 To DataSumme

            If DATA(iA).BEZ = LnkName Then

                iB = iA
                Exit For

            End If

        Next

        ' If no record has that name, the link counts as missing, so the check step drops links to
        ' deleted records.
        If iB > 0 Then

            Dim iC As Integer = 0

            If DATA(iB).iLNK > 0 Then

                For iA = 1 To DATA(iB).iLNK

                    If DATA(iB).ILINK(iA).Name = DataBez Then

                        iC = iA
                        Exit For

                    End If

                Next

            End If

            If iC = 0 Then

                Return False

            Else

                Return True

            End If

        Else

            Return False

        End If

    End Function

#End Region


End Class
