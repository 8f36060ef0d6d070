' Dialog logic for mapping each CSV column, shown as a row in ListCSV, to a target field picked in
' ComboFeld. Selecting a row stores its 1-based position in fIndex. The combo handler uses fIndex
' to write the chosen name into the row's second column and the combo position into
' fRead(fIndex).IND, then calls BUT_OK_AN to decide whether OK may be pressed. ListCSV rows are
' 0-based, so row fIndex - 1 pairs with fRead(fIndex). The helper at the end reads one line of a
' CSV file and sets the shared TrennZeichen and RowAnz as it goes.
Partial Public Class Form41
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Enables OK only if at least one fRead entry from 1 to rAnz has a required IND. When
    ''' Form41Typ is False that IND is 3, meaning combo position 3 (the fourth entry); when True it
    ''' is 1. Otherwise OK is disabled and BezInfo is shown.
    ''' </summary>
    Private Sub BUT_OK_AN()

        Dim anz, rf As Integer

        Select Case Form41Typ
            Case False

                rf = 0
                For anz = 1 To rAnz
                    If fRead(anz).IND = 3 Then
                        rf = 1
                        Exit For
                    End If
                Next

                If rf > 0 Then
                    But_OK.Enabled = True
                    BezInfo.Visible = False
                Else
                    But_OK.Enabled = False
                    BezInfo.Visible = True
                End If

            Case True

                rf = 0
                For anz = 1 To rAnz
                    If fRead(anz).IND = 1 Then
                        rf = 1
                        Exit For
                    End If
                Next

                If rf > 0 Then
                    But_OK.Enabled = True
                    BezInfo.Visible = False
                Else
                    But_OK.Enabled = False
                    BezInfo.Visible = True
                End If

        End Select

    End Sub

    Private Sub But_ESC_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles But_ESC.Click

        Close()

    End Sub

    ''' <summary>
    ''' Discarding every key makes the box read-only from the keyboard.
    ''' </summary>
    Private Sub Text_CSVdat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_CSVdat.KeyPress

        e.Handled = True

    End Sub

    Private Sub ComboFeld_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFeld.SelectedIndexChanged

        ' Errors, such as SelectedIndex being -1 or no row chosen yet, are skipped silently, and
        ' BUT_OK_AN below still runs.
        On Error Resume Next
        Dim aStr As String
        Dim cAnz As Integer

        aStr = ComboFeld.Items(ComboFeld.SelectedIndex).ToString

        Select Case aStr
            ' Choosing "keine" removes the row's mapping; IND 0 is the unmapped state.
            Case "keine"

                ListCSV.Items(fIndex - 1).SubItems(1).Text = ""
                fRead(fIndex).IND = 0

            Case Else

                ListCSV.Items(fIndex - 1).SubItems(1).Text = aStr
                ' IND is the combo position, not the text; picking the fourth entry stores 3,
                ' which BUT_OK_AN looks for when Form41Typ is False.
                fRead(fIndex).IND = ComboFeld.SelectedIndex

                ' Enforces one source column per target: any other row already showing aStr is
                ' cleared and its fRead entry reset. Rows mapped to the numbered phone, mobile,
                ' web page or e-mail names fall into the empty cases above and are never cleared.
                ' For example, two rows may both read "Telefon", but a second "Name" clears the
                ' first.
                For cAnz = 0 To ListCSV.Items.Count - 1
                    Select Case ListCSV.Items(cAnz).SubItems(1).Text
                        Case "Telefon", "Telefon 2", "Telefon 3", "Telefon 4", "Telefon 5", "Telefon 6", "Telefon 7", "Telefon 8", "Telefon 9", "Telefon 10"
                        Case "Mobil", "Mobil 2", "Mobil 3", "Mobil 4", "Mobil 5", "Mobil 6", "Mobil 7", "Mobil 8", "Mobil 9", "Mobil 10"
                        Case "Webseite", "Webseite 2", "Webseite 3", "Webseite 4", "Webseite 5", "Webseite 6", "Webseite 7", "Webseite 8", "Webseite 9", "Webseite 10"
                        Case "E-Mail", "E-Mail 2", "E-Mail 3", "E-Mail 4", "E-Mail 5", "E-Mail 6", "E-Mail 7", "E-Mail 8", "E-Mail 9", "E-Mail 10"
                        Case "Telefon (geschäftlich)", "Telefon 2 (geschäftlich)", "Telefon 3 (geschäftlich)", "Telefon 4 (geschäftlich)", "Telefon 5 (geschäftlich)", "Telefon 6 (geschäftlich)", "Telefon 7 (geschäftlich)", "Telefon 8 (geschäftlich)", "Telefon 9 (geschäftlich)", "Telefon 10 (geschäftlich)"
                        Case "Mobil (geschäftlich)", "Mobil 2 (geschäftlich)", "Mobil 3 (geschäftlich)", "Mobil 4 (geschäftlich)", "Mobil 5 (geschäftlich)", "Mobil 6 (geschäftlich)", "Mobil 7 (geschäftlich)", "Mobil 8 (geschäftlich)", "Mobil 9 (geschäftlich)", "Mobil 10 (geschäftlich)"
                        Case "E-Mail (geschäftlich)", "E-Mail 2 (geschäftlich)", "E-Mail 3 (geschäftlich)", "E-Mail 4 (geschäftlich)", "E-Mail 5 (geschäftlich)", "E-Mail 6 (geschäftlich)", "E-Mail 7 (geschäftlich)", "E-Mail 8 (geschäftlich)", "E-Mail 9 (geschäftlich)", "E-Mail 10 (geschäftlich)"
                        Case "Webseite (geschäftlich)", "Webseite 2 (geschäftlich)", "Webseite 3 (geschäftlich)", "Webseite 4 (geschäftlich)", "Webseite 5 (geschäftlich)", "Webseite 6 (geschäftlich)", "Webseite 7 (geschäftlich)", "Webseite 8 (geschäftlich)", "Webseite 9 (geschäftlich)", "Webseite 10 (geschäftlich)"
                            'kein Doppeleinträge!!!
                        Case Else
                            'doppelte einträge löschen!!
                            If ListCSV.Items(cAnz).SubItems(1).Text = aStr And cAnz <> fIndex - 1 Then
                                ListCSV.Items(cAnz).SubItems(1).Text = ""
                                fRead(cAnz + 1).IND = 0
                            End If
                    End Select
                Next

        End Select

        BUT_OK_AN()

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Blocks typing so ComboFeld changes only by picking an entry from its list.
    ''' </summary>
    Private Sub ComboFeld_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFeld.KeyPress

        e.Handled = True

    End Sub

    Private Sub ListCSV_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListCSV.ItemSelectionChanged
        On Error Resume Next
        ' Stored 1-based to match fRead. This event also fires for the item being deselected, so
        ' fIndex ends up holding whichever item raised it last.
        fIndex = e.Item.Index + 1

        ' A row whose column is named "Icon" is locked; the combo is disabled so it cannot be
        ' remapped.
        If ListCSV.Items(fIndex - 1).Text = "Icon" Then
            ComboFeld.Enabled = False
            TextFeld.Text = "Gesperrt"
            ComboFeld.Text = "Icon"
        Else
            TextFeld.Text = ListCSV.Items(fIndex - 1).Text
            If ListCSV.Items(fIndex - 1).SubItems(1).Text = "" Then
                ComboFeld.Text = "Keine"
            Else
                ComboFeld.Text = ListCSV.Items(fIndex - 1).SubItems(1).Text
            End If
            ComboFeld.Enabled = True
        End If
        On Error GoTo 0

    End Sub

    Private Sub TextFeld_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextFeld.KeyPress

        e.Handled = True

    End Sub

    ''' <summary>
    ''' While the combo has no focus it takes the colours from ASet; on focus it switches to black
    ''' on white.
    ''' </summary>
    Private Sub ComboFeld_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFeld.LostFocus

        ComboFeld.BackColor = ASet.f7_Color3
        ComboFeld.ForeColor = ASet.f7_Color2

    End Sub

    Private Sub ComboFeld_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFeld.GotFocus

        ComboFeld.ForeColor = Color.Black
        ComboFeld.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' The list follows the same focus colouring as the combo.
    ''' </summary>
    Private Sub ListCSV_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListCSV.LostFocus

        ListCSV.BackColor = ASet.f7_Color3
        ListCSV.ForeColor = ASet.f7_Color2

    End Sub

    Private Sub ListCSV_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListCSV.GotFocus

        ListCSV.ForeColor = Color.Black
        ListCSV.BackColor = Color.White

    End Sub
    ''' <summary>
    ''' Reads the whole file with the system default encoding and splits on CRLF. ";" is checked
    ''' after ",", so a first line containing both sets TrennZeichen to ";". A positive cline is a
    ''' 1-based line number. A negative cline counts from the end, where -1 reads element Length -
    ''' 2: for "a;b" CRLF "c;d" CRLF the split gives three elements and -1 returns "c;d".
    ''' </summary>
    Private Function FristLineGetString_CSV_Safe(cfilename As String, cline As Integer) As String

        On Error Resume Next
        FristLineGetString_CSV_Safe = ""
        Dim fline As String()
        fline = My.Computer.FileSystem.ReadAllText(cfilename, System.Text.Encoding.Default).Split(New String() {vbCrLf}, StringSplitOptions.None)
        If fline(0) IsNot Nothing Then
            If fline(0).Contains(",") Then TrennZeichen = ","
            If fline(0).Contains(";") Then TrennZeichen = ";"
        End If

        Dim aline As String
        aline = ""
        If cline > 0 Then
            aline = fline(cline - 1)
        Else
            If cline < 0 Then
                aline = fline(fline.Length + cline - 1)
            End If
        End If

        ' RowAnz counts the delimiters in the line. A line with no delimiter, cline 0, an
        ' out-of-range cline or an unreadable file gives "" as the result.
        RowAnz = UBound(Split(aline, TrennZeichen))
        If Err.Number = 0 And RowAnz > 0 Then
            FristLineGetString_CSV_Safe = aline
        Else
            FristLineGetString_CSV_Safe = ""
        End If

        On Error GoTo 0

    End Function

End Class
