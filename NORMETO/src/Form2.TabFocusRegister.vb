' Chooses which page of TabControl1 to show from the tag string in Grund.DataTag. Substring
' markers are checked before exact tag names. Each optional page is selected only when it is still
' in the control's TabPages; otherwise TabPost is shown, so TabPost is the fallback.
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.FileIO
Imports System.Data.OleDb
Imports System.Net.Mail
Imports System.Net.Mime

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

#Region "Tabs"

    ''' <summary>
    ''' Reads only Grund.DataTag and changes only TabControl1.SelectedTab. The order of the checks
    ''' below decides which rule wins when a tag matches more than one.
    ''' </summary>
    Private Sub TabsFocusRegister()
        ' Substring test, so any tag containing "#_#_" anywhere goes to the links page, whatever
        ' else it contains.
        If Grund.DataTag.Contains("#_#_") Then
            'wenn Links-Datensatz dann Links-Tab
            If TabControl1.TabPages.Contains(TabLnk) Then TabControl1.SelectedTab = TabLnk Else TabControl1.SelectedTab = TabPost
            Exit Sub
        End If
        ' Tags containing "+#" leave the current tab as it is. Because this test comes after the
        ' "#_#_" test, a tag holding both markers still goes to the links page.
        If Grund.DataTag.Contains("+#") Then
            Exit Sub
        End If

        ' Whole-string match against fixed names. For example, "pMANZ3" falls in the private group
        ' and shows TabPrivat when that page is present.
        Select Case Grund.DataTag
            ' The empty tag and the name fields go to TabPost, with no presence check because
            ' TabPost is the fallback page.
            Case "Nichts", "", "Anschrift", "Gruppe", "Anrede", "Vorname", "Nachname", "Name", "New", "Erster"
                TabControl1.SelectedTab = TabPost
            Case "Ortsteil", "StraßeNr", "PLZ_Wohnort", "Wohnort", "Region"
                TabControl1.SelectedTab = TabPost
            Case "Links", "Ordner", "Tags"
                ' This repeats the links rule for exact tag names that carry no "#_#_" marker.
                If TabControl1.TabPages.Contains(TabLnk) Then TabControl1.SelectedTab = TabLnk Else TabControl1.SelectedTab = TabPost
            Case "Privat", "pTelefon", "pMobil", "pEmail", "pWebsite", "pTANZ1", "pTANZ2", "pTANZ3", "pTANZ4", "pTANZ5", "pTANZ6", "pTANZ7", "pTANZ8", "pTANZ9", "pTANZ10", "pMANZ1", "pMANZ2", "pMANZ3", "pMANZ4", "pMANZ5", "pMANZ6", "pMANZ7", "pMANZ8", "pMANZ9", "pMANZ10", "pFax", "pEANZ1", "pEANZ2", "pEANZ3", "pEANZ4", "pEANZ5", "pEANZ6", "pEANZ7", "pEANZ8", "pEANZ9", "pEANZ10", "pWANZ1", "pWANZ2", "pWANZ3", "pWANZ4", "pWANZ5", "pWANZ6", "pWANZ7", "pWANZ8", "pWANZ9", "pWANZ10"
                If TabControl1.TabPages.Contains(TabPrivat) Then TabControl1.SelectedTab = TabPrivat Else TabControl1.SelectedTab = TabPost
            Case "Geschäftlich", "gFirma", "gAbteilung", "gStrasseNr", "gTelefon", "gMobil", "gEmail", "gWebsite", "Postfach", "Postfach_PLZ", "Postfach_ORT", "gTANZ1", "gTANZ2", "gTANZ3", "gTANZ4", "gTANZ5", "gTANZ6", "gTANZ7", "gTANZ8", "gTANZ9", "gTANZ10", "gMANZ1", "gMANZ2", "gMANZ3", "gMANZ4", "gMANZ5", "gMANZ6", "gMANZ7", "gMANZ8", "gMANZ9", "gMANZ10", "gFax", "gEANZ1", "gEANZ2", "gEANZ3", "gEANZ4", "gEANZ5", "gEANZ6", "gEANZ7", "gEANZ8", "gEANZ9", "gEANZ10", "gWANZ1", "gWANZ2", "gWANZ3", "gWANZ4", "gWANZ5", "gWANZ6", "gWANZ7", "gWANZ8", "gWANZ9", "gWANZ10"
                If TabControl1.TabPages.Contains(TabOffice) Then TabControl1.SelectedTab = TabOffice Else TabControl1.SelectedTab = TabPost
            Case "Bank", "Geldinstitut", "IBAN", "BIC", "Mandat", "BLZ", "Konto"
                If TabControl1.TabPages.Contains(TabBank) Then TabControl1.SelectedTab = TabBank Else TabControl1.SelectedTab = TabPost
            Case "Sonstiges", "Bemerkung", "Geburtstag", "Geburtsname", "Geburtsort", "Geschlecht", "Todestag"
                If TabControl1.TabPages.Contains(TabOther) Then TabControl1.SelectedTab = TabOther Else TabControl1.SelectedTab = TabPost
            Case "Zusatz-A", "Feld1", "Feld2", "Feld3", "Feld4", "Feld5", "Feld6"
                If TabControl1.TabPages.Contains(TabZA) Then TabControl1.SelectedTab = TabZA Else TabControl1.SelectedTab = TabPost
            Case "Zusatz-B", "Feld7", "Feld8", "Feld9", "Feld10", "Feld11", "Feld12"
                If TabControl1.TabPages.Contains(TabZB) Then TabControl1.SelectedTab = TabZB Else TabControl1.SelectedTab = TabPost
            Case "Zusatz-C", "Feld13", "Feld14", "Feld15", "Feld16", "Feld17", "Feld18"
                If TabControl1.TabPages.Contains(TabZC) Then TabControl1.SelectedTab = TabZC Else TabControl1.SelectedTab = TabPost
            Case "FotoName", "Foto", "FotoFile"
                If TabControl1.TabPages.Contains(TabFoto) Then TabControl1.SelectedTab = TabFoto Else TabControl1.SelectedTab = TabPost
            ' Any tag not listed also lands on TabPost, so every tag without "+#" ends on some
            ' page.
            Case Else
                TabControl1.SelectedTab = TabPost
        End Select

    End Sub

#End Region

End Class
