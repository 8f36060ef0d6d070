' Keeps the icons in the ListFeld field list in step with the form's entry controls. For each list
' item, the Tag string names a field and selects the control behind it. The code starts from a
' group index between 0 and 9, adds 11 when that control holds a value, and switches to the image
' at Count - 2 of RegisterImages when the control has keyboard focus. The image list must
' therefore hold indices up to 20 as well as its last-but-one entry, and nothing is changed while
' isStart is False.
Imports System.Security.Cryptography

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

#Region "Tab Kunden"

    ''' <summary>
    ''' Recomputes every item's ImageIndex from the current control state, so one call after any
    ''' edit or focus change brings the whole list up to date.
    ''' </summary>
    Private Sub ListFeld_RefreshImage()
        ' Returns at once while isStart is False, leaving every icon exactly as it was.
        If Not isStart Then Exit Sub
        ' c is assigned at the start of every branch, including Case Else, so no index carries
        ' over from the previous item.
        Dim f As Integer, bFeld As String, c As Integer
        ' Walks the items by position; an empty list simply runs no iterations.
        For f = 0 To ListFeld.Items.Count - 1
            ' Every item needs a Tag, because the branch is chosen by the tag string and not by
            ' the visible text.
            bFeld = ListFeld.Items(f).Tag.ToString()

            ' Base indices are grouped by tag. 0 covers name and address, 1 links, folder and
            ' tags, 2 the p-prefixed contacts, 3 the g-prefixed business fields, 4 bank data, 5
            ' dates, gender and remark, 6 to 8 the Feld entries in blocks of six, and 9 the photo.
            Select Case bFeld
                ' "Nichts" has no control behind it, so it always shows the Count - 2 image.
                Case "Nichts" : c = RegisterImages.Images.Count - 2
                ' The text is trimmed, so a value of only spaces still counts as empty. For
                ' example, "Herr" gives 0 + 11 = 11, while blank gives 0.
                Case "Anrede" : c = 0 : If Not (ComboBox1.Text.Trim = "") Then c += 11 Else c += 0
                    ' The focus test runs after the fill test, so focus wins over content. With 23
                    ' images, a focused ComboBox1 gives 21 whether it is filled or empty.
                    If ComboBox1.Focused Then c = RegisterImages.Images.Count - 2
                Case "Vorname" : c = 0 : If Not (Text01.Text.Trim = "") Then c += 11 Else c += 0
                    If Text01.Focused Then c = RegisterImages.Images.Count - 2
                ' Four different tags read the same Text02 box, so all of them always show the
                ' same state.
                Case "Name", "Nachname", "New", "Erster" : c = 0 : If Not (Text02.Text.Trim = "") Then c += 11 Else c += 0
                    If Text02.Focused Then c = RegisterImages.Images.Count - 2
                Case "Ortsteil" : c = 0 : If Not (Text03.Text.Trim = "") Then c += 11 Else c += 0
                    If Text03.Focused Then c = RegisterImages.Images.Count - 2
                Case "StraßeNr" : c = 0 : If Not (Text04.Text.Trim = "") Then c += 11 Else c += 0
                    If Text04.Focused Then c = RegisterImages.Images.Count - 2
                Case "PLZ_Wohnort" : c = 0 : If Not (Text06.Text.Trim = "") Then c += 11 Else c += 0
                    If Text06.Focused Then c = RegisterImages.Images.Count - 2
                Case "Wohnort" : c = 0 : If Not (Text07.Text.Trim = "") Then c += 11 Else c += 0
                    If Text07.Focused Then c = RegisterImages.Images.Count - 2
                Case "Region" : c = 0 : If Not (ComboBox4.Text.Trim = "") Then c += 11 Else c += 0
                    If ComboBox4.Focused Then c = RegisterImages.Images.Count - 2
                Case "PlusCode" : c = 0 : If Not (Text08.Text.Trim = "") Then c += 11 Else c += 0
                    If Text08.Focused Then c = RegisterImages.Images.Count - 2
                ' For list-backed fields, item count decides, not text. One link in ListLnk gives
                ' 1 + 11 = 12, and an empty list gives 1.
                Case "Links" : c = 1 : If Not (ListLnk.Items.Count = 0) Then c += 11 Else c += 0
                    If ListLnk.Focused Then c = RegisterImages.Images.Count - 2

                Case "Ordner" : c = 1 : If Not (Text63.Text.Trim = "") Then c += 11 Else c += 0
                    If Text63.Focused Then c = RegisterImages.Images.Count - 2
                Case "Tags" : c = 1 : If Not (Text66.Text.Trim = "") Then c += 11 Else c += 0
                    If Text66.Focused Then c = RegisterImages.Images.Count - 2

                ' For these combos only entries in Items count. Text typed into the edit part but
                ' not added as an item leaves the index at 2.
                Case "pTelefon" : c = 2 : If Not (ComboPTelefon.Items.Count = 0) Then c += 11 Else c += 0
                    If ComboPTelefon.Focused Then c = RegisterImages.Images.Count - 2
                Case "pMobil" : c = 2 : If Not (ComboPMobil.Items.Count = 0) Then c += 11 Else c += 0
                    If ComboPMobil.Focused Then c = RegisterImages.Images.Count - 2
                Case "pFax" : c = 2 : If Not (Text21.Text.Trim = "") Then c += 11 Else c += 0
                    If Text21.Focused Then c = RegisterImages.Images.Count - 2
                Case "pEmail" : c = 2 : If Not (ComboPMail.Items.Count = 0) Then c += 11 Else c += 0
                    If ComboPMail.Focused Then c = RegisterImages.Images.Count - 2
                Case "pWebsite" : c = 2 : If Not (ComboPWeb.Items.Count = 0) Then c += 11 Else c += 0
                    If ComboPWeb.Focused Then c = RegisterImages.Images.Count - 2

                Case "gFirma" : c = 3 : If Not (Text40.Text.Trim = "") Then c += 11 Else c += 0
                    If Text40.Focused Then c = RegisterImages.Images.Count - 2
                Case "gAbteilung" : c = 3 : If Not (Text41.Text.Trim = "") Then c += 11 Else c += 0
                    If Text41.Focused Then c = RegisterImages.Images.Count - 2
                Case "gStrasseNr" : c = 3 : If Not (Text45.Text.Trim = "") Then c += 11 Else c += 0
                    If Text45.Focused Then c = RegisterImages.Images.Count - 2
                Case "Postfach" : c = 3 : If Not (Text46.Text.Trim = "") Then c += 11 Else c += 0
                    If Text46.Focused Then c = RegisterImages.Images.Count - 2
                Case "Postfach_PLZ" : c = 3 : If Not (Text47.Text.Trim = "") Then c += 11 Else c += 0
                    If Text47.Focused Then c = RegisterImages.Images.Count - 2
                Case "Postfach_ORT" : c = 3 : If Not (Text48.Text.Trim = "") Then c += 11 Else c += 0
                    If Text48.Focused Then c = RegisterImages.Images.Count - 2
                Case "gTelefon" : c = 3 : If Not (ComboGTelefon.Items.Count = 0) Then c += 11 Else c += 0
                    If ComboGTelefon.Focused Then c = RegisterImages.Images.Count - 2
                Case "gMobil" : c = 3 : If Not (ComboGMobil.Items.Count = 0) Then c += 11 Else c += 0
                    If ComboGMobil.Focused Then c = RegisterImages.Images.Count - 2
                Case "gFax" : c = 3 : If Not (Text43.Text.Trim = "") Then c += 11 Else c += 0
                    If Text43.Focused Then c = RegisterImages.Images.Count - 2
                Case "gEmail" : c = 3 : If Not (ComboGMail.Items.Count = 0) Then c += 11 Else c += 0
                    If ComboGMail.Focused Then c = RegisterImages.Images.Count - 2
                Case "gWebsite" : c = 3 : If Not (ComboGWeb.Items.Count = 0) Then c += 11 Else c += 0
                    If ComboGWeb.Focused Then c = RegisterImages.Images.Count - 2

                Case "Bank" : c = 4 : If Not (Text70.Text.Trim = "") Then c += 11 Else c += 0
                    If Text70.Focused Then c = RegisterImages.Images.Count - 2
                Case "IBAN" : c = 4 : If Not (Text71.Text.Trim = "") Then c += 11 Else c += 0
                    If Text71.Focused Then c = RegisterImages.Images.Count - 2
                Case "BIC" : c = 4 : If Not (Text72.Text.Trim = "") Then c += 11 Else c += 0
                    If Text72.Focused Then c = RegisterImages.Images.Count - 2
                Case "Mandat" : c = 4 : If Not (Text73.Text.Trim = "") Then c += 11 Else c += 0
                    If Text73.Focused Then c = RegisterImages.Images.Count - 2
                Case "BLZ" : c = 4 : If Not (Text74.Text.Trim = "") Then c += 11 Else c += 0
                    If Text74.Focused Then c = RegisterImages.Images.Count - 2
                Case "Konto" : c = 4 : If Not (Text75.Text.Trim = "") Then c += 11 Else c += 0
                    If Text75.Focused Then c = RegisterImages.Images.Count - 2

                Case "Todestag" : c = 5 : If Not (Text64.Text.Trim = "") Then c += 11 Else c += 0
                    If Text64.Focused Then c = RegisterImages.Images.Count - 2
                Case "Geburtstag" : c = 5 : If Not (Text61.Text.Trim = "") Then c += 11 Else c += 0
                    If Text61.Focused Then c = RegisterImages.Images.Count - 2
                Case "Geburtsname" : c = 5 : If Not (Text65.Text.Trim = "") Then c += 11 Else c += 0
                    If Text65.Focused Then c = RegisterImages.Images.Count - 2
                Case "Geburtsort" : c = 5 : If Not (Text62.Text.Trim = "") Then c += 11 Else c += 0
                    If Text62.Focused Then c = RegisterImages.Images.Count - 2
                ' "Keine Angabe" is treated like an empty choice, so that selection keeps index 5;
                ' any other non-blank text gives 16.
                Case "Geschlecht" : c = 5 : If (Not (ComboBox9.Text.Trim = "") And (Not (ComboBox9.Text.Trim = "Keine Angabe"))) Then c += 11 Else c += 0
                    If ComboBox9.Focused Then c = RegisterImages.Images.Count - 2
                ' Unlike the other text checks, RtfBox.Text is not trimmed, so a remark holding
                ' only spaces or line breaks already counts as filled (16).
                Case "Bemerkung" : c = 5 : If Not (RtfBox.Text = "") Then c += 11 Else c += 0
                    If RtfBox.Focused Then c = RegisterImages.Images.Count - 2

                Case "Feld1" : c = 6 : If Not (EditText1.Text.Trim = "") Then c += 11 Else c += 0
                    If EditText1.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld2" : c = 6 : If Not (EditText2.Text.Trim = "") Then c += 11 Else c += 0
                    If EditText2.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld3" : c = 6 : If Not (EditText3.Text.Trim = "") Then c += 11 Else c += 0
                    If EditText3.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld4" : c = 6 : If Not (EditText4.Text.Trim = "") Then c += 11 Else c += 0
                    If EditText4.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld5" : c = 6 : If Not (EditText5.Text.Trim = "") Then c += 11 Else c += 0
                    If EditText5.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld6" : c = 6 : If Not (EditText6.Text.Trim = "") Then c += 11 Else c += 0
                    If EditText6.Focused Then c = RegisterImages.Images.Count - 2

                Case "Feld7" : c = 7 : If Not (Text80.Text.Trim = "") Then c += 11 Else c += 0
                    If Text80.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld8" : c = 7 : If Not (Text81.Text.Trim = "") Then c += 11 Else c += 0
                    If Text81.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld9" : c = 7 : If Not (Text82.Text.Trim = "") Then c += 11 Else c += 0
                    If Text82.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld10" : c = 7 : If Not (Text83.Text.Trim = "") Then c += 11 Else c += 0
                    If Text83.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld11" : c = 7 : If Not (Text84.Text.Trim = "") Then c += 11 Else c += 0
                    If Text84.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld12" : c = 7 : If Not (Text85.Text.Trim = "") Then c += 11 Else c += 0
                    If Text85.Focused Then c = RegisterImages.Images.Count - 2

                Case "Feld13" : c = 8 : If Not (Text90.Text.Trim = "") Then c += 11 Else c += 0
                    If Text90.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld14" : c = 8 : If Not (Text91.Text.Trim = "") Then c += 11 Else c += 0
                    If Text91.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld15" : c = 8 : If Not (Text92.Text.Trim = "") Then c += 11 Else c += 0
                    If Text92.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld16" : c = 8 : If Not (Text93.Text.Trim = "") Then c += 11 Else c += 0
                    If Text93.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld17" : c = 8 : If Not (Text94.Text.Trim = "") Then c += 11 Else c += 0
                    If Text94.Focused Then c = RegisterImages.Images.Count - 2
                Case "Feld18" : c = 8 : If Not (Text95.Text.Trim = "") Then c += 11 Else c += 0
                    If Text95.Focused Then c = RegisterImages.Images.Count - 2

                ' The photo state depends only on whether FotoBox.Tag is set. There is no focus
                ' check, so this item shows only 9 or 20, never the Count - 2 image.
                Case "FotoName" : c = 9 : If Not (FotoBox.Tag Is Nothing) Then c += 11 Else c += 0
                ' Any unrecognised tag falls back to index 0, which looks the same as an empty
                ' name or address field.
                Case Else : c = 0
            End Select
            ' The index is written only when it differs, so items whose icon already matches are
            ' not reassigned on every pass.
            If Not (ListFeld.Items(f).ImageIndex = c) Then ListFeld.Items(f).ImageIndex = c
        Next
    End Sub


#End Region

End Class
