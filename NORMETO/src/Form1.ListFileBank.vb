' Builds the bank section of the ListFile list view for the record DATA(ID). It first decides
' whether the section is needed: it sums the lengths of the bank fields and counts custom fields
' placed in slots 13 to 18. If either is nonzero, it adds a "Bank:" header row and then one row
' per filled field. Each field row is bracketed by ListFile_FeldVor and ListFile_FeldNach calls
' with slot numbers 13 to 18, in that order. The f7_chkBank setting chooses between two displays.
' When it is set, IBAN and BIC show only a fixed prefix and their last four characters. When it is
' cleared, IBAN and BIC are grouped with spaces and BLZ and Konto are shown in full.
Option Strict Off
Option Explicit On

Imports System.Security.Cryptography
Imports System.Windows.Forms.ListView
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Media

Partial Public Class Form1
	Inherits System.Windows.Forms.Form
	
    ''' <summary>
    ''' ID indexes DATA. Every row is appended to the current end of ListFile.Items, so the caller
    ''' decides where the bank section lands relative to the other sections.
    ''' </summary>
    Private Sub ListFile_Load_Bank(ByVal ID As Integer)
        ' With Resume Next, a failing statement, such as a SecureToString call that throws, is
        ' skipped and execution carries on. A bad field can therefore leave a row missing or
        ' partly built instead of stopping the listing.
        On Error Resume Next
        ' ZNR is used only as a nonzero flag for the header. Len returns 0 for a Nothing string,
        ' which is why Bank and Mandat need no Nothing check while the other fields do.
        Dim ZNR As Integer

        ' In masked mode BLZ and Konto are left out of the total, because that mode adds no rows
        ' for them.
        If ASet.f7_chkBank = True Then
            If DATA(ID).IBAN Is Nothing = False Then ZNR += DATA(ID).IBAN.Length
            If DATA(ID).BIC Is Nothing = False Then ZNR += DATA(ID).BIC.Length
            ZNR += Len(DATA(ID).Bank) + Len(DATA(ID).Mandat)
        Else
            If DATA(ID).BLZ Is Nothing = False Then ZNR += DATA(ID).BLZ.Length
            If DATA(ID).Konto Is Nothing = False Then ZNR += DATA(ID).Konto.Length
            If DATA(ID).IBAN Is Nothing = False Then ZNR += DATA(ID).IBAN.Length
            If DATA(ID).BIC Is Nothing = False Then ZNR += DATA(ID).BIC.Length
            ZNR += Len(DATA(ID).Bank) + Len(DATA(ID).Mandat)
        End If

        Dim ZN As Integer
        ' A custom field counts only when its slot setting lies between 13 and 18 and its text is
        ' nonempty. These are the same slot numbers later passed to FeldVor and FeldNach.
        If (DataFeldSet1 > 12 And DataFeldSet1 < 19) And DATA(ID).Feld1 <> "" Then ZN += 1
        If (DataFeldSet2 > 12 And DataFeldSet2 < 19) And DATA(ID).Feld2 <> "" Then ZN += 1
        If (DataFeldSet3 > 12 And DataFeldSet3 < 19) And DATA(ID).Feld3 <> "" Then ZN += 1
        If (DataFeldSet4 > 12 And DataFeldSet4 < 19) And DATA(ID).Feld4 <> "" Then ZN += 1
        If (DataFeldSet5 > 12 And DataFeldSet5 < 19) And DATA(ID).Feld5 <> "" Then ZN += 1
        If (DataFeldSet6 > 12 And DataFeldSet6 < 19) And DATA(ID).Feld6 <> "" Then ZN += 1
        If (DataFeldSet7 > 12 And DataFeldSet7 < 19) And DATA(ID).Feld7 <> "" Then ZN += 1
        If (DataFeldSet8 > 12 And DataFeldSet8 < 19) And DATA(ID).Feld8 <> "" Then ZN += 1
        If (DataFeldSet9 > 12 And DataFeldSet9 < 19) And DATA(ID).Feld9 <> "" Then ZN += 1
        If (DataFeldSet10 > 12 And DataFeldSet10 < 19) And DATA(ID).Feld10 <> "" Then ZN += 1
        If (DataFeldSet11 > 12 And DataFeldSet11 < 19) And DATA(ID).Feld11 <> "" Then ZN += 1
        If (DataFeldSet12 > 12 And DataFeldSet12 < 19) And DATA(ID).Feld12 <> "" Then ZN += 1
        ' Assigning instead of adding is enough, because only ZNR > 0 is tested. Example: all bank
        ' fields are empty, DataFeldSet3 = 15 and Feld3 = "x". Then ZN = 1 and ZNR = 1, so the
        ' header is still shown.
        If ZN > 0 Then ZNR = 1

        ' When both counts are zero, nothing is added, and FeldVor and FeldNach are not called for
        ' any slot.
        If ZNR > 0 Then
            Dim Si As Integer
            ' The header uses image index 5 or 0 depending on the setting, while the field rows
            ' always use index 0.
            If ASet.f7_chkSymReg2 = True Then
                Si = 5
            Else
                Si = 0
            End If
            ' Setting UseItemStyleForSubItems to False is what lets the per-column BackColor and
            ' ForeColor values below take effect. Otherwise the item's own style would apply to
            ' all three columns. The header leaves its label and value columns empty.
            Dim lvi As New ListViewItem(New String() {"Bank:", "", ""}, Si) With {
                .Tag = "Bank",
                .UseItemStyleForSubItems = False
            }
            ' With shading on, the header gets RGB 90,90,90 in dark mode or WhiteSmoke otherwise.
            ' With shading off, it matches the list background and stands out only by its text
            ' colour.
            If ASet.f7_chkColorReg = True Then
                If ASet.f1_DarkMode = True Then
                    lvi.SubItems(0).BackColor = Color.FromArgb(90, 90, 90)
                    lvi.SubItems(1).BackColor = Color.FromArgb(90, 90, 90)
                    lvi.SubItems(2).BackColor = Color.FromArgb(90, 90, 90)
                Else
                    lvi.SubItems(0).BackColor = Color.WhiteSmoke
                    lvi.SubItems(1).BackColor = Color.WhiteSmoke
                    lvi.SubItems(2).BackColor = Color.WhiteSmoke
                End If
            Else
                lvi.SubItems(0).BackColor = ListFile.BackColor
                lvi.SubItems(1).BackColor = ListFile.BackColor
                lvi.SubItems(2).BackColor = ListFile.BackColor
            End If
            ' The header text uses f7_Color2. Field rows instead use Color0 for the section
            ' column, Color4 for the label and Color5 for the value.
            lvi.SubItems(0).ForeColor = ASet.f7_Color2
            lvi.SubItems(1).ForeColor = ASet.f7_Color2
            lvi.SubItems(2).ForeColor = ASet.f7_Color2
            ListFile.Items.AddRange(New ListViewItem() {lvi})

            ' In the masked display the rows follow the slot order: 13 Geldinstitut, 14 IBAN, 15
            ' BIC, 16 Mandat, then slots 17 and 18.
            If ASet.f7_chkBank = True Then
                ' Each FeldVor/FeldNach pair runs whether or not the built-in row between them is
                ' added, so custom fields for the slot are handled even when the bank field is
                ' empty.
                ListFile_FeldVor(13, ID)
                If DATA(ID).Bank <> "" Then
                    lvi = New ListViewItem(New String() {"Bank:", "Geldinstitut:", DATA(ID).Bank}, 0) With {
                        .Tag = "Geldinstitut",
                        .UseItemStyleForSubItems = False
                    }
                    With lvi
                        .SubItems(0).ForeColor = ASet.f7_Color0
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color5
                    End With
                    ListFile.Items.AddRange(New ListViewItem() {lvi})
                End If
                ListFile_FeldNach(13, ID)

                ListFile_FeldVor(14, ID)
                If DATA(ID).IBAN Is Nothing = False Then
                    ' The prefix is fixed whatever the length. For example, a 22-character IBAN
                    ' ending in 3000 shows as "XXXX XXXX 3000". At most the last four characters
                    ' of the value are shown.
                    lvi = New ListViewItem(New String() {"Bank:", "IBAN:", "XXXX XXXX " & Strings.Right(SecureToString(DATA(ID).IBAN, 0), 4)}, 0) With {
                        .Tag = "IBAN",
                        .UseItemStyleForSubItems = False
                    }
                    With lvi
                        .SubItems(0).ForeColor = ASet.f7_Color0
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color5
                    End With
                    ListFile.Items.AddRange(New ListViewItem() {lvi})
                End If
                ListFile_FeldNach(14, ID)

                ListFile_FeldVor(15, ID)
                ' The BIC is masked the same way as the IBAN, so even an 8-character BIC shows
                ' only its last four characters after the fixed prefix.
                If DATA(ID).BIC Is Nothing = False Then
                    lvi = New ListViewItem(New String() {"Bank:", "BIC:", "XXXX XXXX " & Strings.Right(SecureToString(DATA(ID).BIC, 0), 4)}, 0) With {
                        .Tag = "BIC",
                        .UseItemStyleForSubItems = False
                    }
                    With lvi
                        .SubItems(0).ForeColor = ASet.f7_Color0
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color5
                    End With
                    ListFile.Items.AddRange(New ListViewItem() {lvi})
                End If
                ListFile_FeldNach(15, ID)

                ListFile_FeldVor(16, ID)
                ' Mandat is shown in clear in both displays. Because a VB string comparison treats
                ' Nothing as "", the row is skipped for both an empty and a Nothing value.
                If DATA(ID).Mandat <> "" Then
                    lvi = New ListViewItem(New String() {"Bank:", "Mandat:", DATA(ID).Mandat}, 0) With {
                        .Tag = "Mandat",
                        .UseItemStyleForSubItems = False
                    }
                    With lvi
                        .SubItems(0).ForeColor = ASet.f7_Color0
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color5
                    End With
                    ListFile.Items.AddRange(New ListViewItem() {lvi})
                End If
                ListFile_FeldNach(16, ID)

                ListFile_FeldVor(17, ID)
                If ASet.f7_chkBank = False Then
                    If DATA(ID).BLZ Is Nothing = False Then
                        lvi = New ListViewItem(New String() {"Bank:", "BLZ:", "XXXX XXXX " & SecureToString(DATA(ID).BLZ, 0).Substring(DATA(ID).BLZ.Length - 4, 4)}, 0) With {
                            .Tag = "BLZ",
                            .UseItemStyleForSubItems = False
                        }
                        With lvi
                            .SubItems(0).ForeColor = ASet.f7_Color0
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color5
                        End With
                        ListFile.Items.AddRange(New ListViewItem() {lvi})
                    End If
                End If
                ListFile_FeldNach(17, ID)

                ListFile_FeldVor(18, ID)
                If ASet.f7_chkBank = False Then
                    If DATA(ID).Konto Is Nothing = False Then
                        lvi = New ListViewItem(New String() {"Bank:", "Konto-Nr.:", "XXXX XXXX " & SecureToString(DATA(ID).Konto, 0).Substring(DATA(ID).Konto.Length - 4, 4)}, 0) With {
                            .Tag = "Konto",
                            .UseItemStyleForSubItems = False
                        }
                        With lvi
                            .SubItems(0).ForeColor = ASet.f7_Color0
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color5
                        End With
                        ListFile.Items.AddRange(New ListViewItem() {lvi})
                    End If
                End If
                ListFile_FeldNach(18, ID)

            Else
                ' The unmasked display uses the same slot order but shows full values, adding
                ' spacing where the length matches a known layout.
                ListFile_FeldVor(13, ID)
                If DATA(ID).Bank <> "" Then
                    lvi = New ListViewItem(New String() {"Bank:", "Geldinstitut:", DATA(ID).Bank}, 0) With {
                        .Tag = "Geldinstitut",
                        .UseItemStyleForSubItems = False
                    }
                    With lvi
                        .SubItems(0).ForeColor = ASet.f7_Color0
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color5
                    End With
                    ListFile.Items.AddRange(New ListViewItem() {lvi})
                End If
                ListFile_FeldNach(13, ID)

                ListFile_FeldVor(14, ID)
                If DATA(ID).IBAN Is Nothing = False Then
                    ' Spaces are added only when the text has none, so a value stored already
                    ' grouped is shown as stored.
                    Dim sTemp As String = SecureToString(DATA(ID).IBAN, 0)
                    ' The length tested is that of the stored IBAN value. Any length other than 20
                    ' or 22 is shown unchanged.
                    Select Case DATA(ID).IBAN.Length
                        Case 20
                            If InStr(sTemp, " ", CompareMethod.Text) = 0 Then sTemp = Mid(sTemp, 1, 4) & " " & Mid(sTemp, 5, 4) & " " & Mid(sTemp, 9, 4) & " " & Mid(sTemp, 13, 4) & " " & Mid(sTemp, 17, 4)
                        Case 22
                            ' A 22-character value becomes five groups of four plus a pair:
                            ' "AB12345678901234567890" becomes "AB12 3456 7890 1234 5678 90". The
                            ' 20-character case gives five groups of four with no tail.
                            If InStr(sTemp, " ", CompareMethod.Text) = 0 Then sTemp = Mid(sTemp, 1, 4) & " " & Mid(sTemp, 5, 4) & " " & Mid(sTemp, 9, 4) & " " & Mid(sTemp, 13, 4) & " " & Mid(sTemp, 17, 4) & " " & Mid(sTemp, 21, 2)
                    End Select
                    lvi = New ListViewItem(New String() {"Bank:", "IBAN:", sTemp}, 0) With {
                        .Tag = "IBAN",
                        .UseItemStyleForSubItems = False
                    }
                    With lvi
                        .SubItems(0).ForeColor = ASet.f7_Color0
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color5
                    End With
                    ListFile.Items.AddRange(New ListViewItem() {lvi})
                End If
                ListFile_FeldNach(14, ID)

                ListFile_FeldVor(15, ID)
                If DATA(ID).BIC Is Nothing = False Then
                    Dim sTemp As String = SecureToString(DATA(ID).BIC, 0)
                    ' An 8-character BIC is split 4-2-2, so "ABCDEFGH" becomes "ABCD EF GH". The
                    ' result is 10 characters long, so the 11-character check on the next line
                    ' leaves it alone.
                    If sTemp.Length = 8 Then sTemp = Mid(sTemp, 1, 4) & " " & Mid(sTemp, 5, 2) & " " & Mid(sTemp, 7, 2)
                    ' An 11-character BIC is split 4-2-2-3, so "ABCDEFGHIJK" becomes "ABCD EF GH
                    ' IJK". Any other length is shown as stored.
                    If sTemp.Length = 11 Then sTemp = Mid(sTemp, 1, 4) & " " & Mid(sTemp, 5, 2) & " " & Mid(sTemp, 7, 2) & " " & Mid(sTemp, 9, 3)
                    lvi = New ListViewItem(New String() {"Bank:", "BIC:", sTemp}, 0) With {
                        .Tag = "BIC",
                        .UseItemStyleForSubItems = False
                    }
                    With lvi
                        .SubItems(0).ForeColor = ASet.f7_Color0
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color5
                    End With
                    ListFile.Items.AddRange(New ListViewItem() {lvi})
                End If
                ListFile_FeldNach(15, ID)

                ListFile_FeldVor(16, ID)
                If DATA(ID).Mandat <> "" Then
                    lvi = New ListViewItem(New String() {"Bank:", "Mandat:", DATA(ID).Mandat}, 0) With {
                        .Tag = "Mandat",
                        .UseItemStyleForSubItems = False
                    }
                    With lvi
                        .SubItems(0).ForeColor = ASet.f7_Color0
                        .SubItems(1).ForeColor = ASet.f7_Color4
                        .SubItems(2).ForeColor = ASet.f7_Color5
                    End With
                    ListFile.Items.AddRange(New ListViewItem() {lvi})
                End If
                ListFile_FeldNach(16, ID)

                ListFile_FeldVor(17, ID)
                ' Here the condition always holds, so BLZ and Konto are shown unmasked. The slot
                ' 17 and 18 calls run inside this block.
                If ASet.f7_chkBank = False Then
                    If DATA(ID).BLZ Is Nothing = False Then
                        lvi = New ListViewItem(New String() {"Bank:", "BLZ:", SecureToString(DATA(ID).BLZ, 0)}, 0) With {
                            .Tag = "BLZ",
                            .UseItemStyleForSubItems = False
                        }
                        With lvi
                            .SubItems(0).ForeColor = ASet.f7_Color0
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color5
                        End With
                        ListFile.Items.AddRange(New ListViewItem() {lvi})
                    End If
                    ListFile_FeldNach(17, ID)

                    ListFile_FeldVor(18, ID)
                    If DATA(ID).Konto Is Nothing = False Then
                        lvi = New ListViewItem(New String() {"Bank:", "Konto-Nr.:", SecureToString(DATA(ID).Konto, 0)}, 0) With {
                            .Tag = "Konto",
                            .UseItemStyleForSubItems = False
                        }
                        With lvi
                            .SubItems(0).ForeColor = ASet.f7_Color0
                            .SubItems(1).ForeColor = ASet.f7_Color4
                            .SubItems(2).ForeColor = ASet.f7_Color5
                        End With
                        ListFile.Items.AddRange(New ListViewItem() {lvi})
                    End If
                    ListFile_FeldNach(18, ID)
                End If
            End If
        End If

        ' Restores normal error handling before the method returns, so the Resume Next mode does
        ' not carry past this section.
        On Error GoTo 0
    End Sub

End Class
