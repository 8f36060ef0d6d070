' Decides, for one record in the in-memory DATA array, whether it passes the filter text chosen or
' typed in the ToolV_CoFilter combo box, and drives that combo box's events. Changing the
' selection or pressing Enter reloads ListGrpAll and shows how many entries it then holds.
' CoFilter_Color sets the combo's colours and shows or hides the count label. CoFilterNoChange and
' CoFilterNoSelect are flags shared across these handlers while the combo's text is being
' rewritten from code.
Imports System.Data.OleDb
Imports System.Math
Imports System.IO
Imports normeto.SPV_
Imports Microsoft.Win32
Imports IWshRuntimeLibrary
Imports File = System.IO.File
Imports System.Text.Encoding

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True when record ID matches Filter. Any runtime error, such as an ID out of range or
    ''' a Nothing field, skips only that statement because of On Error Resume Next, so the result
    ''' stays False unless x had already been counted up.
    ''' </summary>
    Private Function Filter_Treffer(ByVal ID As Integer, ByVal Filter As String) As Boolean

        On Error Resume Next

        Filter_Treffer = False

        Dim i As Integer
        Dim x As Integer
        Dim y As Integer

        Dim X1 As String
        Dim X3 As Integer

        ' A record passes when its TAGS string contains any of the selected tags
        ' BAllTags(1..BAnzTags). The check is by substring, so tag "Rad" also matches a record
        ' tagged "Radsport". With no selected tags (BAnzTags = 0) no record passes.
        If Filter = "Tags (Auswahl)" Then

            x = 0
            If BAnzTags > 0 Then
                y = BAnzTags
                For i = 1 To y
                    If DATA(ID).TAGS <> "" Then
                        If DATA(ID).TAGS.Contains(BAllTags(i)) = True Then x = 1 : Exit For
                    End If
                Next
                If x > 0 Then Filter_Treffer = True
            End If

        ElseIf Filter = "" Or Filter = "Deaktiviert" Or Filter = "Leeren und deaktivieren" Or Filter.StartsWith("    ") Then
            Filter_Treffer = True 'We Not Filtering ...

        Else ' We Filtering ....

            ' x counts hits inside the chosen case, and the record passes as soon as x > 0.
            x = 0

            Select Case Filter

                Case "mit Foto" : If DATA(ID).FotoName <> "" Then x += 1
                Case "mit Links" : If DATA(ID).iLNK > 0 Then x += 1
                Case "mit Ordner" : If DATA(ID).DatOrdner <> "" Then x += 1
                Case "mit E-Mail" : If DATA(ID).pEANZ > 0 Or DATA(ID).gEANZ > 0 Then x += 1
                Case "mit Webadresse" : If DATA(ID).pWANZ > 0 Or DATA(ID).gWANZ > 0 Then x += 1
                ' Birthdays of records with a TodesTag are excluded here, but "ohne Geburtstag"
                ' below does not look at TodesTag.
                Case "mit Geburtstag" : If DATA(ID).Geburtstag <> "" And DATA(ID).TodesTag = "" Then x += 1

                ' These case labels are built at run time from the user-set status names, so the
                ' filter text maps a display name to the stored colour in STA. Select Case takes
                ' the first case that matches, so if two status names are equal, only the first
                ' colour can be selected.
                Case "mit Status " & ASet.f7_Status1 : If DATA(ID).STA = "Rot" Then x += 1
                Case "mit Status " & ASet.f7_Status2 : If DATA(ID).STA = "Gelb" Then x += 1
                Case "mit Status " & ASet.f7_Status3 : If DATA(ID).STA = "Grün" Then x += 1
                Case "mit Status " & ASet.f7_Status4 : If DATA(ID).STA = "Orange" Then x += 1
                Case "mit Status " & ASet.f7_Status5 : If DATA(ID).STA = "Violett" Then x += 1
                Case "mit Status " & ASet.f7_Status6 : If DATA(ID).STA = "Blau" Then x += 1
                Case "mit Status " & ASet.f7_Status7 : If DATA(ID).STA = "Eisblau" Then x += 1
                Case "mit Status " & ASet.f7_Status8 : If DATA(ID).STA = "Beige" Then x += 1

                Case "ohne Foto" : If DATA(ID).FotoName = "" Then x += 1
                Case "ohne Links" : If DATA(ID).iLNK = 0 Then x += 1
                Case "ohne Ordner" : If DATA(ID).DatOrdner = "" Then x += 1
                Case "ohne E-Mail" : If DATA(ID).pEANZ = 0 And DATA(ID).gEANZ = 0 Then x += 1
                Case "ohne Webadresse" : If DATA(ID).pWANZ = 0 And DATA(ID).gWANZ = 0 Then x += 1
                Case "ohne Geburtstag" : If DATA(ID).Geburtstag = "" Then x += 1
                ' "mit Status" has no trailing space, so it never equals a "mit Status " & name
                ' label. A Nothing STA fails both this test and the "ohne Status" test.
                Case "mit Status" : If DATA(ID).STA IsNot Nothing Then If DATA(ID).STA <> "Neutral" And DATA(ID).STA <> "" Then x += 1
                Case "ohne Status (" & ASet.f7_Status0 & ")" : If DATA(ID).STA IsNot Nothing Then If DATA(ID).STA = "" Or DATA(ID).STA = "Neutral" Then x += 1

                Case "mit Bemerkung" : If DATA(ID).Bemerkung <> "" Then x += 1
                Case "mit Tags" : If DATA(ID).TAGS <> "" Then x += 1
                Case "ohne Bemerkung" : If DATA(ID).Bemerkung = "" Then x += 1
                Case "ohne Tags" : If DATA(ID).TAGS = "" Then x += 1
                Case "ohne Papierkorb" : If DATA(ID).GRA.StartsWith("Papierkorb\") = False Then x += 1

                Case "Verstorben †" : If DATA(ID).TodesTag <> "" Then x += 1
                Case "Geändert" : If DATA(ID).EDI = True Then x += 1
                Case "Geöffnet" : If DATA(ID).VER = True And DATA(ID).EDI = False Then x += 1

                ' X3 is a local that starts at 0 on each call. It counts how many of the ten
                ' favourite slots hold this record's BEZ, and one hit is enough.
                Case "Favoriten"
                    X1 = DATA(ID).BEZ
                    If ASet.f1_fav1 = X1 Then X3 += 1
                    If ASet.f1_fav2 = X1 Then X3 += 1
                    If ASet.f1_fav3 = X1 Then X3 += 1
                    If ASet.f1_fav4 = X1 Then X3 += 1
                    If ASet.f1_fav5 = X1 Then X3 += 1
                    If ASet.f1_fav6 = X1 Then X3 += 1
                    If ASet.f1_fav7 = X1 Then X3 += 1
                    If ASet.f1_fav8 = X1 Then X3 += 1
                    If ASet.f1_fav9 = X1 Then X3 += 1
                    If ASet.f1_fav0 = X1 Then X3 += 1
                    If X3 > 0 Then x += 1

                ' Any other text is treated as free search. InStr with CompareMethod.Text ignores
                ' case, so filter "müller" matches Nachname "Müller-Lüdenscheid" (InStr returns 1,
                ' x becomes 1). Hits in several fields only raise x further and do not change the
                ' result.
                Case Else

                    If InStr(DATA(ID).STA, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).BEZ, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Geburtstag, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Nachname, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Vorname, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Ortsteil, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).StrasseNr, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).PLZ_Wohnort, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Wohnort, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Region, Filter, CompareMethod.Text) > 0 Then x += 1


                    If InStr(DATA(ID).Feld1, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld2, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld3, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld4, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld5, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld6, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld7, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld8, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld9, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld10, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld11, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld12, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld13, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld14, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld15, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld16, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld17, Filter, CompareMethod.Text) > 0 Then x += 1
                    If InStr(DATA(ID).Feld18, Filter, CompareMethod.Text) > 0 Then x += 1

            End Select

            If x > 0 Then Filter_Treffer = True


        End If

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Runs only when no guarded text change is in progress and the database opened with
    ''' OpenResult_READOK.
    ''' </summary>
    Private Sub ToolV_CoFilter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolV_CoFilter.SelectedIndexChanged

        On Error Resume Next

        ' Marks that a selection is being handled until the end of the Sub.
        CoFilterNoSelect = True

        If CoFilterNoChange = False And Database_OpenRESULT = OpenResult_READOK Then

            ' Only the tag choice opens Form12. For every other entry Form12OK is forced True, so
            ' only a dialog run can lead to the reset branch below.
            If ToolV_CoFilter.Text = "Tags (Auswahl)" And TagsON = True Then
                Load_AllTags()
                Form12.ShowDialog()
                Form12 = Nothing
            Else
                Form12OK = True
            End If

            If Form12OK = True Then

                ToolV_BezOnFilter.Text = "Laden ..."

                ToolV_FilterDel.Visible = True
                LabFilter.Visible = False
                LabFilter.Left = GrpText.Left + GrpText.Width + 20
                LabFilter.Refresh()

                ' The list is reloaded while the combo still holds the chosen text. Empty, cleared
                ' and four-space entries are all treated as no filter by Filter_Treffer.
                ListGrpAll_Load(CStr(ListGrpAll.Tag))
                Dim xx As Integer = ListGrpAll.Items.Count
                Select Case xx
                    Case 0 : ToolV_BezOnFilter.Text = "Keinen Datensatz mit dem angegebenen Filter ermittelt ..."
                    Case 1 : ToolV_BezOnFilter.Text = "Einen Datensatz mit dem angegebenen Filter ermittelt ..."
                    Case Else : ToolV_BezOnFilter.Text = CStr(xx) & " Datensätze mit dem angegebenen Filter ermittelt ..."
                End Select

                ' Entries that mean no filter are rewritten to "Deaktiviert". CoFilterNoChange is
                ' set around that assignment so any SelectedIndexChanged it raises leaves this
                ' handler without doing anything.
                If ToolV_CoFilter.Text = "" Or ToolV_CoFilter.Text = "Leeren und deaktivieren" Or ToolV_CoFilter.Text.StartsWith("    ") = True Then

                    CoFilterNoChange = True
                    If ToolV_CoFilter.Text = "Leeren und deaktivieren" Then
                        ' Clears the ten stored filter slots and then runs Filter_Set, the same
                        ' routine that runs when the drop-down opens.
                        ASet.f1_Filter01 = "" : ASet.f1_Filter02 = "" : ASet.f1_Filter03 = "" : ASet.f1_Filter04 = ""
                        ASet.f1_Filter05 = "" : ASet.f1_Filter06 = "" : ASet.f1_Filter07 = "" : ASet.f1_Filter08 = "" : ASet.f1_Filter09 = "" : ASet.f1_Filter00 = ""
                        Filter_Set()
                    End If

                    ToolV_FilterDel.Visible = False
                    ToolV_CoFilter.Text = "Deaktiviert"
                    ToolV_CoFilter.ForeColor = ASet.f7_Color1
                    LabFilter.Visible = False
                    CoFilterNoChange = False

                ElseIf ToolV_CoFilter.Text = "Deaktiviert" Then

                    ToolV_FilterDel.Visible = False
                    LabFilter.Visible = False

                Else

                    LabFilter.Left = GrpText.Left + GrpText.Width + 20
                    ' ANF wraps the filter name in the label text.
                    LabFilter.Text = "Filter " & ANF & ToolV_CoFilter.Text & ANF & " aktiv!"
                    LabFilter.Visible = True

                End If

                CoFilter_Color()

                ' Gives focus to the list only when it has checked items, and otherwise to
                ' GRPPicture.
                If ListGrpAll.CheckedItems.Count > 0 Then ListGrpAll.Focus() Else GRPPicture.Focus()

            Else

                ' Taken when the tag dialog left Form12OK False. The filter is reset under the
                ' guard before the reload, so the list is rebuilt with "Deaktiviert".
                CoFilterNoChange = True
                ToolV_FilterDel.Visible = False
                ToolV_CoFilter.Text = "Deaktiviert"
                ToolV_CoFilter.ForeColor = ASet.f7_Color1
                LabFilter.Visible = False

                CoFilterNoChange = False
                ToolV.Focus()
                ListGrpAll_Load(CStr(ListGrpAll.Tag))

            End If

        End If

        CoFilterNoSelect = False

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Enter (character 13) applies the text typed into the combo as a free-search filter. Marking
    ''' the key as handled keeps the control from processing it further.
    ''' </summary>
    Private Sub ToolV_CoFilter_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ToolV_CoFilter.KeyPress

        If Asc(e.KeyChar) = 13 Then

            e.Handled = True

            ' Unlike the selection handler, this neither updates LabFilter nor normalises the
            ' text, so an empty entry shows the count and the delete button unchanged.
            ListGrpAll_Load(CStr(ListGrpAll.Tag))
            Dim Z As Integer = ListGrpAll.Items.Count

            Select Case Z
                Case 0 : ToolV_BezOnFilter.Text = "Keinen Datensatz ermittelt ..."
                Case 1 : ToolV_BezOnFilter.Text = "Einen Datensatz ermittelt ..."
                Case Else : ToolV_BezOnFilter.Text = CStr(Z) & " Datensätze ermittelt ..."
            End Select

            CoFilter_Color()

            ToolV_FilterDel.Visible = True

        End If

    End Sub

    Private Sub ToolV_CoFilter_DropDown(sender As Object, e As EventArgs) Handles ToolV_CoFilter.DropDown
        Filter_Set()
    End Sub

    ''' <summary>
    ''' Setting SelectedIndex to 0 raises the SelectedIndexChanged handler above, which then acts on
    ''' the text of the first entry.
    ''' </summary>
    Private Sub LabFilter_DoubleClick(sender As Object, e As EventArgs) Handles LabFilter.DoubleClick
        LabFilter.Visible = False : ToolV_CoFilter.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' An inactive filter hides the count label and uses the default colours. An active one keeps
    ''' the background and marks the text DarkOrange in dark mode and DarkRed otherwise.
    ''' </summary>
    Private Sub CoFilter_Color()

        If ToolV_CoFilter.Text = "Deaktiviert" Or ToolV_CoFilter.Text = "" Then
            ToolV_BezOnFilter.Visible = False
            ToolV_CoFilter.BackColor = ASet.f7_Color0
            ToolV_CoFilter.ForeColor = ASet.f7_Color1
        Else
            ToolV_BezOnFilter.Visible = True
            If ASet.f1_DarkMode = True Then
                ToolV_CoFilter.ForeColor = Color.DarkOrange
                ToolV_CoFilter.BackColor = ASet.f7_Color0
            Else
                ToolV_CoFilter.BackColor = ASet.f7_Color0
                ToolV_CoFilter.ForeColor = Color.DarkRed
            End If
        End If

    End Sub

End Class
