Imports System.Runtime.InteropServices
Imports System.Drawing.Text
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Net.Mail
Imports System.Drawing.Drawing2D
Imports System.Timers
Imports System.IO.Compression
Imports System.Data.SqlTypes
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports normeto.MouseKeyboardWorker
Imports System.Globalization.CultureInfo
Imports System.Text.Encoding
Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the field overview of the open card, section by section, marking each field as filled
    ''' or empty and applying the filter in Grund.Form2ListView. With RefreshListFeld set, it only
    ''' calls ListFeld_RefreshImage.
    ''' </summary>
    Private Sub ListFeld_Load(Optional RefreshListFeld As Boolean = False)
        ' Returns before the list is cleared, so nothing below runs on this path. The items
        ' already in ListFeld are kept as they are.
        If RefreshListFeld Then
            ' This path skips the filtering, the column sizing, the LabDirectAnz count and the
            ' ListFeld_Item call of a full build, so all of those keep whatever the last full
            ' build set.
            ListFeld_RefreshImage()
            ' BeginUpdate is only reached further down, so returning here leaves no update pending
            ' on ListFeld.
            Return
        End If

        ' i walks Grund.RKarte from 1 to Grund.iREG, so RKarte must hold entries at those indexes.
        ' With iREG at 0 the loop body never runs, the list stays empty and LabDirectAnz shows 0.
        Dim i As Integer
        Dim DataIndex As Integer
        ' DataIndex is only used to read Ortsteil from Grund.DATA; all other fields are read from
        ' the form's controls.
        If Grund.Form2View = False Then
            ' Element 0 is used here whatever Grund.DataIndex holds, so an out-of-range DataIndex
            ' cannot throw while Form2View is False.
            DataIndex = 0
        Else
            ' With Form2View True, Grund.DataIndex must lie within Grund.DATA, or reading Ortsteil
            ' in the address section throws. If RKarte has no address section, DATA is never read
            ' at all.
            DataIndex = Grund.DataIndex
        End If
        ' Items are removed before BeginUpdate. Everything added below is drawn once, at
        ' EndUpdate.
        ListFeld.Items.Clear()
        ' Every path from here to the single EndUpdate below runs straight through, as the loop
        ' holds no Return or Exit.
        ListFeld.BeginUpdate()


        'Counts all Records
        For i = 1 To Grund.iREG
            'for each record create its list
            Select Case Grund.RKarte(i).iName

                ' The sections are listed in the order of Grund.RKarte, not in the order of the
                ' cases here. A section name not matched by any case adds nothing. The address
                ' section has no RegON flag and is always listed.
                Case "Anschrift"
                    ' The y values only choose a case inside this block. The ranges of different
                    ' sections are independent, so Bank starting at 40 does not clash with
                    ' Geschäftlich's 40.
                    For y = 1 To 9
                        ' VB keeps the value of a local declared inside a loop across passes
                        ' unless it has an initialiser, so the explicit "" here resets Feld and
                        ' FeldName for each y.
                        Dim Feld As String = ""
                        Dim FeldName As String = ""
                        ' Image is reset to the section's base for each y, so a mark set for one
                        ' field never carries over to the next.
                        Dim Image = Grund.RKarte(i).Image
                        ' The y values 1 to 9 have no gaps, so every pass matches a case, and the
                        ' entries come out in case order: Name, Vorname, Anrede, Ortsteil, Straße,
                        ' PLZ, Wohnort, Land/Region, Plus Code.
                        Select Case y
                            Case 1
                                ' A filled field uses the section's image index plus 11. For
                                ' example, a section whose base image is 3 shows 14 for a filled
                                ' field and 3 for an empty one. The image list must therefore hold
                                ' an entry at base + 11 for every section base. The mark is only
                                ' set when Form2View is True; otherwise every field keeps its base
                                ' image.
                                If Text02.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                ' The label for the last name differs with Form2View, while its
                                ' key stays "Nachname".
                                If Grund.Form2View = True Then Feld = "Name" Else Feld = "Name*"
                                FeldName = "Nachname"
                            Case 2
                                ' Text01 decides the Vorname mark and Text02 the Name mark, so the
                                ' control numbering does not follow the list order.
                                If Text01.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                Feld = "Vorname"
                                FeldName = "Vorname"
                            Case 3
                                ' For Anrede the combo's Text is tested, so a typed or selected
                                ' value counts. The phone, mobile, mail and web combos further
                                ' down test Items.Count instead.
                                If ComboBox1.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                Feld = "Anrede"
                                FeldName = "Anrede"
                            Case 4
                                ' VB's And does not short-circuit, so
                                ' Grund.DATA(DataIndex).Ortsteil is read even when Form2View is
                                ' False. In that case DataIndex is 0, so Grund.DATA must always
                                ' hold an element 0. Ortsteil is also not trimmed here, unlike the
                                ' other fields, so a value made only of spaces counts as filled.
                                If Grund.DATA(DataIndex).Ortsteil <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                Feld = "Ortsteil"
                                FeldName = "Ortsteil"
                            Case 5
                                ' The key here is StraßeNr, spelled with ß, while the business
                                ' street in Geschäftlich uses gStrasseNr. Code that looks up keys
                                ' must match each spelling exactly.
                                If Text04.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                Feld = "Straße, Nr."
                                FeldName = "StraßeNr"
                            Case 6
                                If Text06.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                Feld = "PLZ"
                                ' The label PLZ maps to the key PLZ_Wohnort here. The other PLZ
                                ' entry, in Geschäftlich, maps to Postfach_PLZ.
                                FeldName = "PLZ_Wohnort"
                            Case 7
                                If Text07.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                Feld = "Wohnort"
                                FeldName = "Wohnort"
                            Case 8
                                ' ComboBox4 is tested by its trimmed Text, like ComboBox1, not by
                                ' how many items it holds.
                                If ComboBox4.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                Feld = "Land/Region"
                                FeldName = "Region"
                            Case 9
                                If Text08.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                Feld = "Plus Code"
                                FeldName = "PlusCode"

                        End Select
                        ' Form2ListView picks the filter: 0 lists every field, 1 only filled ones,
                        ' 2 only empty ones. Any other value adds nothing, and the list stays
                        ' empty. When Form2View is False no field is marked filled, so mode 1
                        ' lists only the photo (if set) and mode 2 lists every other field.
                        Select Case Grund.Form2ListView

                            ' Mode 0 ignores the mark, so an entry is added for every field with
                            ' both a label and a key. Filled and empty entries then differ only by
                            ' their image.
                            Case 0
                                ' Both strings are always set in the address cases, so this test
                                ' only drops entries in sections where Feld comes from a user-set
                                ' name, as in Zusatz-A to Zusatz-C.
                                If Feld <> "" And FeldName <> "" Then

                                    ' The second column starts as a single space; the image index
                                    ' set here carries the filled mark.
                                    Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                    ' The displayed label is not unique: "Straße, Nr.", "PLZ",
                                    ' "Telefon", "Mobil", "Fax", "E-Mail" and "Webseite" each
                                    ' appear in two sections. The Tag holds the field key that
                                    ' tells them apart, so keys must stay distinct across
                                    ' sections.
                                    itemlist.Tag = FeldName
                                    ' Turned off so the second column can carry its own style,
                                    ' separate from the label column.
                                    itemlist.UseItemStyleForSubItems = False
                                    ' Wrapping the one item in an array and calling AddRange has
                                    ' the same effect as Items.Add for that item.
                                    Dim listItem() As ListViewItem = {itemlist}
                                    ListFeld.Items.AddRange(listItem)
                                End If
                            ' Mode 1 keeps only marked entries. Example: with base 7, a filled
                            ' Vorname carries 18 and is added, while an empty one carries 7 and is
                            ' skipped.
                            Case 1
                                ' The filled test compares against base + 11 exactly, so it
                                ' depends on the same offset used when Image was set above.
                                If Feld <> "" And FeldName <> "" And Image = Grund.RKarte(i).Image + 11 Then

                                    ' The entry is built exactly as in mode 0. Only the condition
                                    ' above differs between the three modes.
                                    Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                    itemlist.Tag = FeldName
                                    itemlist.UseItemStyleForSubItems = False
                                    Dim listItem() As ListViewItem = {itemlist}
                                    ListFeld.Items.AddRange(listItem)
                                End If
                            ' Mode 2 keeps unmarked entries. With base 7, an empty PLZ keeps 7,
                            ' which is below 18, so it is added.
                            Case 2
                                ' Image is either the base or base + 11, so "less than base + 11"
                                ' is the same as "not marked filled".
                                If Feld <> "" And FeldName <> "" And Image < Grund.RKarte(i).Image + 11 Then

                                    ' Only unmarked entries reach this point, so the image passed
                                    ' here always equals the section's base.
                                    Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                    itemlist.Tag = FeldName
                                    itemlist.UseItemStyleForSubItems = False
                                    Dim listItem() As ListViewItem = {itemlist}
                                    ListFeld.Items.AddRange(listItem)
                                End If

                        End Select
                    Next


                ' Every section except address and photo is listed only while its RegON flag is
                ' set. Otherwise none of its fields appear, filled or not.
                Case "Links"
                    ' The flag is read each time the list is rebuilt. A change to RegON_Tablnk
                    ' shows only after the next full build, not after a call with RefreshListFeld.
                    If RegON_Tablnk Then
                        For y = 1 To 3
                            Dim Feld As String = ""
                            Dim FeldName As String = ""
                            Dim Image = Grund.RKarte(i).Image
                            Select Case y
                                Case 1
                                    ' Links counts as filled once ListLnk has any item; folder and
                                    ' tags use their trimmed text.
                                    If ListLnk.Items.Count > 0 And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    ' The label Verlinkt is shown, while the key in the Tag is
                                    ' Links, the same string as the section name in RKarte.
                                    Feld = "Verlinkt"
                                    FeldName = "Links"
                                Case 2
                                    If Text63.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Ordner"
                                    FeldName = "Ordner"
                                Case 3
                                    If Text66.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Tags"
                                    FeldName = "Tags"
                            End Select
                            ' This filter block is repeated unchanged in every section. A change
                            ' to the filter rules has to be made in each copy, or the sections
                            ' will filter differently.
                            Select Case Grund.Form2ListView

                                ' In mode 0 this section lists all three fields once RegON_Tablnk
                                ' is set, even with no links and blank text.
                                Case 0
                                    If Feld <> "" And FeldName <> "" Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 1
                                    ' With base 5, a ListLnk holding two items gives Verlinkt 16,
                                    ' which passes. Ordner with blank text stays at 5 and is
                                    ' dropped.
                                    If Feld <> "" And FeldName <> "" And Image = Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 2
                                    If Feld <> "" And FeldName <> "" And Image < Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If

                            End Select
                        Next
                    End If

                Case "Privat"
                    If RegON_TabPrivat Then
                        ' y runs 20 to 24 for five fields. Their keys carry a p prefix, pTelefon
                        ' to pWebsite, which separates them from the g-prefixed keys that
                        ' Geschäftlich uses for the same labels.
                        For y = 20 To 24
                            Dim Feld As String = ""
                            Dim FeldName As String = ""
                            Dim Image = Grund.RKarte(i).Image
                            Select Case y
                                Case 20
                                    ' Phone, mobile, mail and web count as filled only when their
                                    ' combo holds at least one item. Text typed into the combo but
                                    ' not added as an item is not counted.
                                    If ComboPTelefon.Items.Count > 0 And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Telefon"
                                    FeldName = "pTelefon"
                                Case 21
                                    If ComboPMobil.Items.Count > 0 And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Mobil"
                                    FeldName = "pMobil"
                                Case 22
                                    ' Fax is the one private field tested by its trimmed Text
                                    ' instead of an item count.
                                    If Text21.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Fax"
                                    FeldName = "pFax"
                                Case 23
                                    If ComboPMail.Items.Count > 0 And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "E-Mail"
                                    FeldName = "pEmail"
                                Case 24
                                    If ComboPWeb.Items.Count > 0 And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Webseite"
                                    ' pWebsite pairs with gWebsite in Geschäftlich. Both show the
                                    ' label Webseite, so only the Tag tells them apart.
                                    FeldName = "pWebsite"
                            End Select
                            Select Case Grund.Form2ListView

                                ' Mode 0 lists all five private fields whenever RegON_TabPrivat is
                                ' set.
                                Case 0
                                    If Feld <> "" And FeldName <> "" Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 1
                                    ' Example with base 4: a mobile combo holding one item gives
                                    ' 15 and the entry passes. Fax with a blank Text21 stays at 4
                                    ' and is dropped.
                                    If Feld <> "" And FeldName <> "" And Image = Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 2
                                    If Feld <> "" And FeldName <> "" And Image < Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If

                            End Select
                        Next

                    End If

                Case "Geschäftlich"
                    If RegON_TabOffice Then
                        ' Geschäftlich has eleven fields, y 30 to 40, the most of any section
                        ' here. Cases and loop range must agree, because an unmatched y leaves
                        ' Feld empty and adds nothing.
                        For y = 30 To 40
                            Dim Feld As String = ""
                            Dim FeldName As String = ""
                            Dim Image = Grund.RKarte(i).Image
                            Select Case y
                                Case 30
                                    ' Firma is marked from Text40. The business text boxes are not
                                    ' checked in numeric order; Text43, for example, marks Fax
                                    ' further down.
                                    If Text40.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Firma"
                                    FeldName = "gFirma"
                                Case 31
                                    If Text41.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Abteilung/Büro"
                                    FeldName = "gAbteilung"
                                Case 32
                                    If Text45.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Straße, Nr."
                                    FeldName = "gStrasseNr"
                                Case 33
                                    If Text46.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Postfach"
                                    ' Most business keys carry a g prefix, but Postfach,
                                    ' Postfach_PLZ and Postfach_ORT do not.
                                    FeldName = "Postfach"
                                Case 34
                                    If Text47.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "PLZ"
                                    FeldName = "Postfach_PLZ"
                                Case 35
                                    If Text48.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Ort"
                                    FeldName = "Postfach_ORT"
                                Case 36
                                    ' Business phone and mobile follow the same item-count rule as
                                    ' the private combos, while Fax at y 38 uses trimmed text.
                                    If ComboGTelefon.Items.Count > 0 And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Telefon"
                                    FeldName = "gTelefon"
                                Case 37
                                    If ComboGMobil.Items.Count > 0 And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Mobil"
                                    FeldName = "gMobil"
                                Case 38
                                    If Text43.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Fax"
                                    FeldName = "gFax"
                                Case 39
                                    If ComboGMail.Items.Count > 0 And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "E-Mail"
                                    FeldName = "gEmail"
                                Case 40
                                    If ComboGWeb.Items.Count > 0 And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Webseite"
                                    FeldName = "gWebsite"
                            End Select
                            Select Case Grund.Form2ListView

                                ' In mode 0 all eleven business fields are listed once
                                ' RegON_TabOffice is set.
                                Case 0
                                    If Feld <> "" And FeldName <> "" Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 1
                                    ' With base 6, a business mail combo holding an item gives 17
                                    ' and passes. An empty Postfach stays at 6 and is left out.
                                    If Feld <> "" And FeldName <> "" And Image = Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 2
                                    If Feld <> "" And FeldName <> "" And Image < Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If

                            End Select
                        Next

                    End If

                Case "Bank"
                    If RegON_TabBank Then
                        ' Bank fields use y 40 to 45. Each key equals its label except Konto Nr.,
                        ' which is keyed as Konto.
                        For y = 40 To 45
                            Dim Feld As String = ""
                            Dim FeldName As String = ""
                            Dim Image = Grund.RKarte(i).Image
                            Select Case y
                                Case 40
                                    ' Control numbers do not follow the list order here: Text71
                                    ' marks IBAN, Text72 marks BIC, and Text70 marks Geldinstitut,
                                    ' which comes third.
                                    If Text71.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "IBAN"
                                    FeldName = "IBAN"
                                Case 41
                                    If Text72.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "BIC"
                                    FeldName = "BIC"
                                Case 42
                                    If Text70.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Geldinstitut"
                                    FeldName = "Geldinstitut"
                                Case 43
                                    If Text73.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Mandat"
                                    FeldName = "Mandat"
                                Case 44
                                    If Text74.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "BLZ"
                                    FeldName = "BLZ"
                                Case 45
                                    If Text75.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Konto Nr."
                                    FeldName = "Konto"
                            End Select
                            Select Case Grund.Form2ListView

                                ' Mode 0 lists all six bank fields whenever RegON_TabBank is set.
                                Case 0
                                    If Feld <> "" And FeldName <> "" Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 1
                                    ' With base 8, a filled IBAN carries 19 and is listed. A blank
                                    ' BLZ stays at 8 and is dropped in this mode.
                                    If Feld <> "" And FeldName <> "" And Image = Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 2
                                    If Feld <> "" And FeldName <> "" And Image < Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If

                            End Select
                        Next

                    End If

                Case "Sonstiges"
                    If RegON_TabOther Then
                        ' Six fields use y 50 to 55. Geschlecht at y 53 is the only one with an
                        ' extra value that counts as empty.
                        For y = 50 To 55
                            Dim Feld As String = ""
                            Dim FeldName As String = ""
                            Dim Image = Grund.RKarte(i).Image
                            Select Case y
                                Case 50
                                    ' Text65 marks Geburtsname, Text62 Geburtsort and Text61
                                    ' Geburtstag, so the control numbers run against the list
                                    ' order.
                                    If Text65.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Geburtsname"
                                    FeldName = "Geburtsname"
                                Case 51
                                    If Text62.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Geburtsort"
                                    FeldName = "Geburtsort"
                                Case 52
                                    If Text61.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    ' Geburtstag is checked as text, so any non-blank content in
                                    ' Text61 marks it, whatever its format.
                                    Feld = "Geburtstag"
                                    FeldName = "Geburtstag"
                                Case 53
                                    ' "Keine Angabe" counts as empty, like blank text, so choosing
                                    ' it does not mark the field filled. The nested If has the
                                    ' same effect as the And form used elsewhere.
                                    If ComboBox9.Text.Trim <> "" And ComboBox9.Text.Trim <> "Keine Angabe" Then If Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Geschlecht"
                                    FeldName = "Geschlecht"
                                Case 54
                                    If Text64.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Verstorben †"
                                    ' The label Verstorben † is keyed as Todestag. The dagger
                                    ' appears only in the label.
                                    FeldName = "Todestag"
                                Case 55
                                    ' RtfBox.Text is not trimmed, so a remark made only of spaces
                                    ' or line breaks counts as filled.
                                    If RtfBox.Text <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = "Bemerkung"
                                    FeldName = "Bemerkung"
                            End Select
                            Select Case Grund.Form2ListView

                                ' Mode 0 lists all six fields of this section whenever
                                ' RegON_TabOther is set.
                                Case 0
                                    If Feld <> "" And FeldName <> "" Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 1
                                    ' Example: with ComboBox9 showing Keine Angabe, Geschlecht
                                    ' stays at its base, say 9. Mode 1 drops it and mode 2 lists
                                    ' it.
                                    If Feld <> "" And FeldName <> "" And Image = Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 2
                                    If Feld <> "" And FeldName <> "" And Image < Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                            End Select
                        Next

                    End If

                ' The "(ausgeblendet)" variants of a section name still list their fields. Only
                ' RegON_TabZA decides whether they appear.
                Case "Zusatz-A", "Zusatz-A (ausgeblendet)"
                    If RegON_TabZA Then
                        ' Zusatz-A reads EditText1 to EditText6 and names them from DataFeldBez1
                        ' to DataFeldBez6. Its keys Feld1 to Feld6 continue as Feld7 to Feld18 in
                        ' Zusatz-B and Zusatz-C, so all keys stay distinct.
                        For y = 100 To 105
                            Dim Feld As String = ""
                            Dim FeldName As String = ""
                            Dim Image = Grund.RKarte(i).Image
                            Select Case y
                                Case 100
                                    ' A custom field whose name is empty is left out even when
                                    ' EditText1 holds a value, so that content gets no entry in
                                    ' any mode.
                                    If EditText1.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    ' The label of a custom field is its user-set name with
                                    ' trailing colons removed, e.g. "Hobby:" becomes "Hobby". If
                                    ' the name is empty or only colons, Feld is "" and the field
                                    ' is left out in every filter mode. DataFeldBez1 to
                                    ' DataFeldBez18 must not be Nothing, or TrimEnd throws.
                                    Feld = Grund.DataFeldBez1.TrimEnd(":")
                                    FeldName = "Feld1"
                                Case 101
                                    If EditText2.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez2.TrimEnd(":")
                                    FeldName = "Feld2"
                                Case 102
                                    If EditText3.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez3.TrimEnd(":")
                                    FeldName = "Feld3"
                                Case 103
                                    If EditText4.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez4.TrimEnd(":")
                                    FeldName = "Feld4"
                                Case 104
                                    If EditText5.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez5.TrimEnd(":")
                                    FeldName = "Feld5"
                                Case 105
                                    If EditText6.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez6.TrimEnd(":")
                                    FeldName = "Feld6"
                            End Select
                            Select Case Grund.Form2ListView

                                Case 0
                                    ' Here the non-empty test on Feld is what hides unnamed custom
                                    ' fields. In mode 0 it is the only condition.
                                    If Feld <> "" And FeldName <> "" Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 1
                                    ' Example: DataFeldBez2 set to "Club:" with text in EditText2
                                    ' gives the label Club and base + 11, so mode 1 lists it.
                                    If Feld <> "" And FeldName <> "" And Image = Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 2
                                    If Feld <> "" And FeldName <> "" And Image < Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                            End Select
                        Next

                    End If
                Case "Zusatz-B", "Zusatz-B (ausgeblendet)"
                    If RegON_TabZB Then
                        ' Zusatz-B pairs Text80 to Text85 with DataFeldBez7 to DataFeldBez12 and
                        ' with the keys Feld7 to Feld12, in the same y order.
                        For y = 200 To 205
                            Dim Feld As String = ""
                            Dim FeldName As String = ""
                            Dim Image = Grund.RKarte(i).Image
                            Select Case y
                                Case 200
                                    If Text80.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    ' TrimEnd removes every trailing colon, so "Note::" becomes
                                    ' "Note". Colons elsewhere in the name stay.
                                    Feld = Grund.DataFeldBez7.TrimEnd(":")
                                    FeldName = "Feld7"
                                Case 201
                                    If Text81.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez8.TrimEnd(":")
                                    FeldName = "Feld8"
                                Case 202
                                    If Text82.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez9.TrimEnd(":")
                                    FeldName = "Feld9"
                                Case 203
                                    If Text83.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez10.TrimEnd(":")
                                    FeldName = "Feld10"
                                Case 204
                                    If Text84.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez11.TrimEnd(":")
                                    FeldName = "Feld11"
                                Case 205
                                    If Text85.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez12.TrimEnd(":")
                                    FeldName = "Feld12"
                            End Select
                            Select Case Grund.Form2ListView

                                Case 0
                                    If Feld <> "" And FeldName <> "" Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 1
                                    ' With base 10, a named Feld9 whose Text82 holds text carries
                                    ' 21 and passes. A named but blank one stays at 10 and is
                                    ' dropped.
                                    If Feld <> "" And FeldName <> "" And Image = Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 2
                                    If Feld <> "" And FeldName <> "" And Image < Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                            End Select
                        Next

                    End If
                Case "Zusatz-C", "Zusatz-C (ausgeblendet)"
                    If RegON_TabZC Then
                        ' Zusatz-C pairs Text90 to Text95 with DataFeldBez13 to DataFeldBez18 and
                        ' with the keys Feld13 to Feld18.
                        For y = 300 To 305
                            Dim Feld As String = ""
                            Dim FeldName As String = ""
                            Dim Image = Grund.RKarte(i).Image
                            Select Case y
                                Case 300
                                    If Text90.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez13.TrimEnd(":")
                                    FeldName = "Feld13"
                                Case 301
                                    If Text91.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez14.TrimEnd(":")
                                    FeldName = "Feld14"
                                Case 302
                                    If Text92.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez15.TrimEnd(":")
                                    FeldName = "Feld15"
                                Case 303
                                    If Text93.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez16.TrimEnd(":")
                                    FeldName = "Feld16"
                                Case 304
                                    If Text94.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez17.TrimEnd(":")
                                    FeldName = "Feld17"
                                Case 305
                                    If Text95.Text.Trim <> "" And Grund.Form2View = True Then Image = Grund.RKarte(i).Image + 11
                                    Feld = Grund.DataFeldBez18.TrimEnd(":")
                                    FeldName = "Feld18"
                            End Select
                            Select Case Grund.Form2ListView

                                Case 0
                                    If Feld <> "" And FeldName <> "" Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 1
                                    ' As in the other custom sections, an entry passes here only
                                    ' when its name is non-empty and its text box is marked.
                                    If Feld <> "" And FeldName <> "" And Image = Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                                Case 2
                                    If Feld <> "" And FeldName <> "" And Image < Grund.RKarte(i).Image + 11 Then

                                        Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                        itemlist.Tag = FeldName
                                        itemlist.UseItemStyleForSubItems = False
                                        Dim listItem() As ListViewItem = {itemlist}
                                        ListFeld.Items.AddRange(listItem)
                                    End If
                            End Select
                        Next

                    End If
                ' The photo entry is not gated by a RegON flag and does not check Form2View. It
                ' counts as filled whenever FotoBox.Tag is set. So in filter mode 1 it can be the
                ' only entry even when no other field is marked.
                Case "Foto"
                    ' The photo has a fixed label and key, so unlike the custom fields it can
                    ' never be dropped for an empty name.
                    Dim Feld As String = "Foto"
                    Dim FeldName As String = "FotoName"
                    ' Both branches below set Image, so its Integer default of 0 is never used.
                    Dim Image As Integer
                    ' Any Tag that is not Nothing marks the photo, even an empty string, since
                    ' only Nothing counts as absent.
                    If FotoBox.Tag IsNot Nothing Then
                        Image = Grund.RKarte(i).Image + 11
                    Else
                        Image = Grund.RKarte(i).Image
                    End If

                    Select Case Grund.Form2ListView

                        ' Mode 0 adds the photo without any test, because Feld and FeldName are
                        ' constants here.
                        Case 0
                            Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                            itemlist.Tag = FeldName
                            itemlist.UseItemStyleForSubItems = False
                            Dim listItem() As ListViewItem = {itemlist}
                            ListFeld.Items.AddRange(listItem)
                        Case 1
                            ' Mode 1 repeats the Tag test instead of comparing Image. Both give
                            ' the same answer, because Image was set from that same test.
                            If FotoBox.Tag IsNot Nothing Then
                                Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                itemlist.Tag = FeldName
                                itemlist.UseItemStyleForSubItems = False
                                Dim listItem() As ListViewItem = {itemlist}
                                ListFeld.Items.AddRange(listItem)
                            End If
                        Case 2
                            ' Mode 2 lists the photo only when FotoBox.Tag is Nothing, and the
                            ' entry then carries the base image.
                            If FotoBox.Tag Is Nothing Then
                                Dim itemlist As New ListViewItem(New String() {Feld, " "}, Image)
                                itemlist.Tag = FeldName
                                itemlist.UseItemStyleForSubItems = False
                                Dim listItem() As ListViewItem = {itemlist}
                                ListFeld.Items.AddRange(listItem)
                            End If
                    End Select

            End Select
        Next
        ' The column is sized after all items are added, so it fits the longest label in the
        ' current filter, not in all fields.
        ListFeld.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
        ' A width of -2 sizes the column to its header text. If this is the last column, it
        ' stretches to fill the remaining width.
        ListFeld.Columns(1).Width = -2
        ' Column widths are set before EndUpdate, so the list redraws once, with its items and
        ' final widths together.
        ListFeld.EndUpdate()
        ' The count shows the entries left after filtering, not the total number of fields.
        LabDirectAnz.Text = ListFeld.Items.Count.ToString
        ' ListFeld_Item is called only when isStart is False, and after EndUpdate, so it sees the
        ' finished list.
        If isStart = False Then
            ' Grund.DataTag is read at call time. On the RefreshListFeld path this call is never
            ' reached, since that path returns at the top.
            ListFeld_Item(Grund.DataTag)
        End If
    End Sub

End Class
