' Handles a double click on the ListFile list view by dispatching on the shared Grund.DataTag of
' the clicked row, with Grund.DataFeld as that row's 1-based position. Depending on the tag, the
' column count in SubColls and several Grund.ASet flags, it jumps to a matching ListCal entry,
' copies a field of a Grund.Safe entry to the clipboard, opens a web address or mail, loads
' another Grund.DATA record into the list and tree, or falls back to Intern_Edit. Branches are
' tried in order, and the first that applies ends the handler. Each call to Intern_Edit or
' Intern_Safe is skipped while Grund.Schreibschutz is True.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Table Click"
    Private Sub ListFile_DoubleClick(sender As Object, e As EventArgs) Handles ListFile.DoubleClick
        ' Nothing happens unless a row tag is set and DataFeld is positive. DataFeld is 1-based,
        ' so later reads of ListFile use DataFeld - 1.
        If Not Grund.DataTag = "" And Grund.DataFeld > 0 Then
            ' The calendar jump only applies to the "Geburtstag" row in the three-column layout
            ' with both calendar flags on. If no ListCal entry matches, control falls through to
            ' the generic handling further down.
            If Grund.ASet.f7_CalView = True And Grund.ASet.f8_CalGeb = True And Grund.DataTag = "Geburtstag" And SubColls = 3 Then
                ' cIDx holds the matching row plus one, so 0 means no match. For example, a match
                ' at ListCal row 4 gives cIDx 5.
                Dim cIDx As Integer = 0
                Dim cBez As String = Grund.DATA(Grund.DataIndex).BEZ
                For i2 As Integer = 0 To ListCal.Items.Count - 1
                    ' The third ListCal column may carry a " †" suffix, which is removed before
                    ' the name is compared with the current record's BEZ. The first matching row
                    ' wins.
                    If cBez = ListCal.Items(i2).SubItems(2).Text.Replace(" †", "") Then cIDx = i2 + 1 : Exit For
                Next
                If cIDx > 0 Then
                    ListCal.BeginUpdate()
                    ' The view first scrolls to the last item, so the following EnsureVisible has
                    ' to scroll back up. This usually leaves the target row at the top of the
                    ' visible area instead of at the bottom.
                    ListCal.Items(ListCal.Items.Count - 1).EnsureVisible()
                    ListCal.Items(cIDx - 1).Selected = True
                    ListCal.Items(cIDx - 1).Focused = True
                    ListCal.EnsureVisible(cIDx - 1)
                    ListCal.EndUpdate()
                    ' Focus moves to ListCal so that the selection is shown as active.
                    ListCal.Focus()
                    Exit Sub
                End If
            End If
            ' A "Write" tag always opens the details view, whatever the Schreibschutz setting.
            If Grund.DataTag = "Write" Then
                Intern_Details_File()
                Exit Sub
            End If

            ' Tags containing "#_#L" refer to a Grund.Safe entry. The marker is removed to get the
            ' key, so a tag "#_#LK7" yields the key "K7".
            If Grund.DataTag.Contains("#_#L") Then
                Dim x As String = Replace(Grund.DataTag, "#_#L", "")
                Dim i1 As Integer = 0
                ' With fewer than three columns, the key is stored in Form32SafeKey before
                ' Intern_Safe runs. The key is stored even when the protection flag stops
                ' Intern_Safe.
                If SubColls < 3 Then
                    Grund.Form32SafeKey = x
                    If Not Grund.Schreibschutz Then
                        Intern_Safe()
                    End If
                Else
                    ' Safe is searched from index 1 to sAnz, and the first entry with an equal KEY
                    ' wins. i1 stays 0 when nothing matches.
                    For i As Integer = 1 To Grund.sAnz
                        If x = Grund.Safe(i).KEY Then
                            i1 = i
                            Exit For
                        End If
                    Next
                    ' An unknown key falls back to the editor instead of a clipboard action.
                    If i1 = 0 Then
                        If Not Grund.Schreibschutz Then
                            Intern_Edit("")
                        End If
                    Else
                        ' The Tag of the row's second column, not DataTag, decides which Safe
                        ' field is used. Rows without such a Tag do nothing here.
                        If ListFile.Items(Grund.DataFeld - 1).SubItems(1).Tag IsNot Nothing And SubColls > 0 Then
                            Select Case CStr(ListFile.Items(Grund.DataFeld - 1).SubItems(1).Tag)
                                Case "STitel"
                                    Windows.Forms.Clipboard.SetText(Grund.Safe(i1).sSort)
                                Case "SUser"
                                    Windows.Forms.Clipboard.SetText(Grund.Safe(i1).SUser)
                                Case "SPass"
                                    ' The stored password is converted to plain text through
                                    ' SecureToString before it is placed on the clipboard.
                                    Windows.Forms.Clipboard.SetText(Grund.SecureToString(Grund.Safe(i1).sPass, 0))
                                Case "SUrl"
                                    ' A non-empty URL is opened. An empty one clears the clipboard
                                    ' instead, so no earlier copied value remains on it.
                                    If Not Grund.Safe(i1).sUrl = "" Then
                                        Grund.OpenDocument(Grund.Safe(i1).sUrl, True)
                                    Else
                                        Windows.Forms.Clipboard.Clear()
                                    End If
                                Case "SCat"
                                    Windows.Forms.Clipboard.SetText(Grund.Safe(i1).sCat)
                            End Select
                        End If
                    End If
                End If
                ' Every "#_#L" tag ends here, so it never reaches the generic branches below.
                Exit Sub
            End If
            ' Tags containing "#_#_" name another DATA record by its BEZ, which is the tag without
            ' the marker.
            If Grund.DataTag.Contains("#_#_") Then
                Dim x As String = Replace(Grund.DataTag, "#_#_", "")
                ' In layouts with fewer than two columns, these rows are edited instead of
                ' followed.
                If SubColls < 2 Then
                    If Not Grund.Schreibschutz Then Intern_Edit("")
                Else
                    Dim i1 As Integer = 0
                    ' The loop has no early exit, so with duplicate BEZ values the last match, the
                    ' highest index, is used.
                    For i As Integer = 1 To Grund.DataSumme
                        If Grund.DATA(i).BEZ = x Then i1 = i
                    Next
                    If i1 > 0 Then
                        ' DataIndex is set before both calls so that the list reload and the tree
                        ' selection refer to the same new record.
                        Grund.DataIndex = i1
                        ListFile_Load(Grund.DataIndex, False)
                        Tree_Select()
                    End If
                End If
            Else
                ' When the f7_chkClient flag is off, every remaining tag leads to the editor.
                If Not Grund.ASet.f7_chkClient Then
                    If Not Grund.Schreibschutz Then Intern_Edit("")
                Else
                    ' Only the three-column layout gets the tag-specific actions below. Other
                    ' layouts edit.
                    If Not SubColls = 3 Then
                        If Not Grund.Schreibschutz Then Intern_Edit("")
                    Else
                        Select Case Grund.DataTag
                            ' The T and M tag groups, ten each for the p and g prefixes, have no
                            ' special action and open the editor.
                            Case "pTANZ1", "pTANZ2", "pTANZ3", "pTANZ4", "pTANZ5", "pTANZ6", "pTANZ7", "pTANZ8", "pTANZ9", "pTANZ10", "gTANZ1", "gTANZ2", "gTANZ3", "gTANZ4", "gTANZ5", "gTANZ6", "gTANZ7", "gTANZ8", "gTANZ9", "gTANZ10"
                                If Not Grund.Schreibschutz Then Intern_Edit("")

                            Case "pMANZ1", "pMANZ2", "pMANZ3", "pMANZ4", "pMANZ5", "pMANZ6", "pMANZ7", "pMANZ8", "pMANZ9", "pMANZ10", "gMANZ1", "gMANZ2", "gMANZ3", "gMANZ4", "gMANZ5", "gMANZ6", "gMANZ7", "gMANZ8", "gMANZ9", "gMANZ10"
                                If Not Grund.Schreibschutz Then Intern_Edit("")

                            ' For the E tag groups, the third column's text is passed to
                            ' EMail_Starten, and only when ConnectINet_Status is True.
                            Case "pEANZ1", "pEANZ2", "pEANZ3", "pEANZ4", "pEANZ5", "pEANZ6", "pEANZ7", "pEANZ8", "pEANZ9", "pEANZ10", "gEANZ1", "gEANZ2", "gEANZ3", "gEANZ4", "gEANZ5", "gEANZ6", "gEANZ7", "gEANZ8", "gEANZ9", "gEANZ10"
                                If Grund.ConnectINet_Status Then
                                    Grund.EMail_Starten(ListFile.Items(Grund.DataFeld - 1).SubItems(2).Text, "", "")
                                End If

                            ' Each pWANZn tag opens the Whois of pPWeb(n) of the current record,
                            ' with n from 1 to 10. The wait cursor is shown only around that call.
                            Case "pWANZ1"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(1).Whois, True)
                                Cursor = Cursors.Default

                            Case "pWANZ2"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(2).Whois, True)
                                Cursor = Cursors.Default

                            Case "pWANZ3"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(3).Whois, True)
                                Cursor = Cursors.Default

                            Case "pWANZ4"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(4).Whois, True)
                                Cursor = Cursors.Default

                            Case "pWANZ5"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(5).Whois, True)
                                Cursor = Cursors.Default

                            Case "pWANZ6"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(6).Whois, True)
                                Cursor = Cursors.Default

                            Case "pWANZ7"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(7).Whois, True)
                                Cursor = Cursors.Default

                            Case "pWANZ8"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(8).Whois, True)
                                Cursor = Cursors.Default

                            Case "pWANZ9"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(9).Whois, True)
                                Cursor = Cursors.Default

                            Case "pWANZ10"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).pPWeb(10).Whois, True)
                                Cursor = Cursors.Default

                            ' The gWANZn tags work the same way, using gGWEB(n) instead of
                            ' pPWeb(n).
                            Case "gWANZ1"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(1).Whois, True)
                                Cursor = Cursors.Default

                            Case "gWANZ2"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(2).Whois, True)
                                Cursor = Cursors.Default

                            Case "gWANZ3"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(3).Whois, True)
                                Cursor = Cursors.Default

                            Case "gWANZ4"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(4).Whois, True)
                                Cursor = Cursors.Default

                            Case "gWANZ5"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(5).Whois, True)
                                Cursor = Cursors.Default

                            Case "gWANZ6"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(6).Whois, True)
                                Cursor = Cursors.Default

                            Case "gWANZ7"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(7).Whois, True)
                                Cursor = Cursors.Default

                            Case "gWANZ8"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(8).Whois, True)
                                Cursor = Cursors.Default

                            Case "gWANZ9"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(9).Whois, True)
                                Cursor = Cursors.Default

                            Case "gWANZ10"
                                Cursor = Cursors.WaitCursor
                                If Grund.ConnectINet_Status Then Grund.OpenDocument(Grund.DATA(Grund.DataIndex).gGWEB(10).Whois, True)
                                Cursor = Cursors.Default

                            ' For the free fields Feld1 to Feld18, the third column's text is
                            ' first tested as a web address and then as a mail address, and only
                            ' otherwise edited. Text that passes both tests is treated as a web
                            ' address.
                            Case "Feld1", "Feld2", "Feld3", "Feld4", "Feld5", "Feld6", "Feld7", "Feld8", "Feld9", "Feld10", "Feld11", "Feld12", "Feld13", "Feld14", "Feld15", "Feld16", "Feld17", "Feld18"
                                If Grund.Intern_WebCheck(ListFile.Items(Grund.DataFeld - 1).SubItems(2).Text) Then
                                    ' When the connection status is False, a valid web address
                                    ' does nothing, and the editor is not opened either.
                                    If Grund.ConnectINet_Status Then Grund.OpenDocument(ListFile.Items(Grund.DataFeld - 1).SubItems(2).Text, False)
                                Else
                                    If Intern_eMailCheck(ListFile.Items(Grund.DataFeld - 1).SubItems(2).Text) Then
                                        If Grund.ConnectINet_Status Then Grund.EMail_Starten(ListFile.Items(Grund.DataFeld - 1).SubItems(2).Text, "", "")
                                    Else
                                        If Not Grund.Schreibschutz Then Intern_Edit("")
                                    End If
                                End If

                            ' The "Ordner" row calls Intern_Ordner without checking Schreibschutz.
                            Case "Ordner"
                                Intern_Ordner()

                            ' Any other tag in the three-column layout, including an unmatched
                            ' "Geburtstag", opens the editor.
                            Case Else
                                If Not Grund.Schreibschutz Then
                                    Intern_Edit("")
                                End If
                        End Select
                    End If
                End If
            End If
        End If
    End Sub
#End Region

End Class
