' Imports a CSV export of login entries into the shared import list `Grund.SafeImpo`, using the
' CSV's header line to decide which column fills which entry field.
' `FristLineGetString_CSV_Default` reads a line of the file and sets `TrennZeichen` from the first
' line. `FirstLineSet_CSV_Safe` splits the header into `fRead`, matches each column to one of 13
' target fields in `fWrite` and lists the matches in `ListCSV`. `CSV_ReadFile_Safe` then walks the
' data rows and hands each finished row to `CSVReadFile_SetData_Safe`, which appends one entry.
' `fRead`, `rAnz`, `TrennZeichen`, `FirstLine` and `RowAnz` are form state shared across these
' calls, so the header must be mapped before the rows are read.
Imports System.IO.Path
Imports System.Text.Encoding
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.Security.Cryptography
Imports System.ComponentModel
Imports System.Drawing.Imaging

Partial Public Class Form41
    Inherits System.Windows.Forms.Form

#Region "Import"

    ''' <summary>
    ''' Splits the header line into `fRead(1..rAnz)` and sets each column's `IND` to a target field
    ''' index, or leaves it 0 for ignored columns. Returns False when there are fewer than two
    ''' fields, when the separator count differs from `RowAnz`, or when an error occurs.
    ''' </summary>
    Private Function FirstLineSet_CSV_Safe(csvZeile As String) As Boolean
        Dim trennAnz As Integer
        On Error Resume Next
        Dim s, x, y, feldAnz As Integer
        Dim zeichen As String = ""
        Dim feld As String = ""
        FirstLineSet_CSV_Safe = True
        ' The preview shows `FirstLine`, not `csvZeile`, with each separator widened to three
        ' spaces and `Grund.ANF` removed.
        Text_CSVdat.Text = FirstLine.Replace(TrennZeichen, "   ").Replace(Grund.ANF, "")
        ComboFeld.Enabled = False
        TextFeld.Text = ""
        ComboFeld.Text = ""
        ' `fRead(0)` is never filled, so column numbers stay 1-based and line up with `fWrite`
        ' indices and the `Tag` of list items.
        rAnz = 0
        ReDim fRead(0)
        feldAnz = 0
        For x = 1 To csvZeile.Length
            ' `Split` yields one more part than there are separators, so `UBound` is the separator
            ' count: "a;b;c" gives 2. The header is parsed only when this equals `RowAnz`.
            trennAnz = UBound(Split(csvZeile, TrennZeichen), 1)
            If RowAnz = trennAnz Then
                zeichen = Mid(csvZeile, x, 1)
                ' At the last character the pending field is always pushed, but a trailing
                ' separator is not added to it. "a;b;c" gives three columns, while "a;b;" gives
                ' two.
                If x < csvZeile.Length Then
                    If zeichen <> TrennZeichen Then
                        feld &= zeichen
                    Else
                        feldAnz += 1
                        rAnz += 1
                        ReDim Preserve fRead(rAnz)
                        fRead(rAnz).BEZ = feld.Replace(Grund.ANF, "")
                        feld = ""
                    End If
                Else
                    If zeichen <> TrennZeichen Then
                        feld &= zeichen
                    End If
                    feldAnz += 1
                    rAnz += 1
                    ReDim Preserve fRead(rAnz)
                    fRead(rAnz).BEZ = feld.Replace(Grund.ANF, "")
                    feld = ""
                End If
            Else
                Exit For
            End If
        Next
        ' A lone column can't be a delimited header, so at least two fields are required before
        ' the mapping is built.
        If rAnz > 0 And feldAnz > 1 And RowAnz = trennAnz Then
            ' The position of each name here is the `IND` value that `CSVReadFile_SetData_Safe`
            ' switches on, so the order must match its `Select Case`.
            wAnz = 13
            ReDim fWrite(wAnz)
            fWrite(1) = "Name"
            fWrite(2) = "Url"
            fWrite(3) = "Username"
            fWrite(4) = "Password"
            fWrite(5) = "gDate"
            fWrite(6) = "eDate"
            fWrite(7) = "Guid"
            fWrite(8) = "Note"
            fWrite(9) = "Title"
            fWrite(10) = "Link"
            fWrite(11) = "Fav"
            fWrite(12) = "Category"
            fWrite(13) = "Icon"
            ComboFeld.Items.Clear()
            ' "keine" takes combo index 0, so combo item x is `fWrite(x)`.
            ComboFeld.Items.Add("keine")
            For x = 1 To wAnz
                ComboFeld.Items.Add(fWrite(x))
            Next
            ListCSV.BeginUpdate()
            ListCSV.Items.Clear()
            For x = 1 To rAnz
                y = 0
                For s = 1 To wAnz
                    ' An exact match with a target name comes first; `y` records which target
                    ' matched.
                    If fRead(x).BEZ = fWrite(s) Then
                        fRead(x).IND = s
                        y = s
                        Exit For
                    End If
                Next
                If y > 0 Then
                    ' After `Exit For`, `s` still equals `y`, so `fWrite(s)` is the matched
                    ' target. `Tag` keeps the column number in `fRead`.
                    Dim eintrag As New ListViewItem(New String() {fRead(x).BEZ, fWrite(s)}, 0) With {.Tag = x}
                    ListCSV.Items.AddRange(New ListViewItem() {eintrag})
                Else
                    ' Headers that match no target name exactly are tried against known aliases.
                    ' Unknown headers keep `IND` 0, get no list row and are skipped when rows are
                    ' read. No alias leads to `eDate`, so index 6 is reached only by an exact
                    ' "eDate" header.
                    Select Case fRead(x).BEZ
                        Case "name", "formActionOrigin"
                            Dim eintrag1 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(1)}, 0) With {.Tag = x}
                            fRead(x).IND = 1
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag1})
                        Case "url", "http:\\", "Adresse"
                            Dim eintrag2 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(2)}, 0) With {.Tag = x}
                            fRead(x).IND = 2
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag2})
                        Case "User", "user", "username", "Nutzer"
                            Dim eintrag3 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(3)}, 0) With {.Tag = x}
                            fRead(x).IND = 3
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag3})
                        Case "Passwort", "password"
                            Dim eintrag4 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(4)}, 0) With {.Tag = x}
                            fRead(x).IND = 4
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag4})
                        Case "Date", "date", "Datum"
                            Dim eintrag5 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(5)}, 0) With {.Tag = x}
                            fRead(x).IND = 5
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag5})
                        Case "key", "Key", "guid"
                            Dim eintrag6 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(7)}, 0) With {.Tag = x}
                            fRead(x).IND = 7
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag6})
                        Case "info", "Info", "note"
                            Dim eintrag7 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(8)}, 0) With {.Tag = x}
                            fRead(x).IND = 8
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag7})
                        Case "title", "Titel"
                            Dim eintrag8 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(9)}, 0) With {.Tag = x}
                            fRead(x).IND = 9
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag8})
                        Case "lnk", "Lnk", "link"
                            Dim eintrag9 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(10)}, 0) With {.Tag = x}
                            fRead(x).IND = 10
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag9})
                        Case "fav", "net"
                            Dim eintrag10 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(11)}, 0) With {.Tag = x}
                            fRead(x).IND = 11
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag10})
                        Case "category", "Kategorie"
                            Dim eintrag11 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(12)}, 0) With {.Tag = x}
                            fRead(x).IND = 12
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag11})
                        Case "Symbol"
                            Dim eintrag12 As New ListViewItem(New String() {fRead(x).BEZ, fWrite(13)}, 0) With {.Tag = x}
                            fRead(x).IND = 13
                            ListCSV.Items.AddRange(New ListViewItem() {eintrag12})
                    End Select
                End If
            Next
            If ListCSV.Items.Count > 0 Then
                ListCSV.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.HeaderSize)
                ' A width of -2 lets the ListView size the last column automatically.
                ListCSV.Columns(1).Width = -2
            End If
            ListCSV.EndUpdate()
        Else
            FirstLineSet_CSV_Safe = False
            ListCSV.Items.Clear()
            ComboFeld.Items.Clear()
        End If
        ' This repeats the separator-count check so the result is False even when the loop stopped
        ' on a mismatch, and it turns any error swallowed by `Resume Next` into False.
        If Err.Number > 0 Or Not (RowAnz = trennAnz) Then
            FirstLineSet_CSV_Safe = False
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Reads the data rows after the header as a small state machine: quotes toggle a quoted mode,
    ''' separators advance the column and CR ends a record. Returns False if storing a record fails
    ''' or any error occurs.
    ''' </summary>
    Private Function CSV_ReadFile_Safe(cfilename As String) As Boolean
        On Error Resume Next
        Dim s, x, y As Integer
        Dim zeichen As String = ""
        Dim naechstes As String = ""
        Dim feld As String = ""
        Dim inhalt As String
        Dim inAnf As Boolean
        CSV_ReadFile_Safe = True
        Me.Cursor = Cursors.WaitCursor
        Dim enc As System.Text.Encoding
        ' Clears leftover values so the first record starts empty.
        For s = 1 To rAnz
            fRead(s).BEZ = ""
        Next
        enc = System.Text.Encoding.Default
        inhalt = My.Computer.FileSystem.ReadAllText(cfilename, enc)
        ' Skips the header plus its CR LF. For a header "Name;Url" of length 8, the data starts at
        ' character 11.
        inhalt = Mid(inhalt, FirstLine.Length + 3, inhalt.Length - FirstLine.Length - 2)
        ' Appending a CR ensures the last row is flushed even without a final line break.
        If inhalt <> "" And Not inhalt.EndsWith(vbCr) And Not inhalt.EndsWith(vbLf) Then inhalt &= vbCr
        y = inhalt.Length
        For s = 1 To y
            zeichen = ""
            zeichen = Mid(inhalt, s, 1)
            naechstes = ""
            If s < y Then
                naechstes = Mid(inhalt, s + 1, 1)
            End If
            ' `Grund.ANF` only toggles quoted mode and is never kept. Inside quotes, separators
            ' and line breaks become part of the field.
            If zeichen = Grund.ANF Then
                If inAnf Then
                    inAnf = False
                Else
                    inAnf = True
                End If
            Else
                If inAnf Then
                    feld &= zeichen
                Else
                    Select Case zeichen
                        ' A CR outside quotes stores the current field as the next column, then
                        ' passes the whole row on.
                        Case vbCr
                            x += 1
                            ' The `s = y` case lets the final CR store the last field even when
                            ' the column counter already exceeds `rAnz`.
                            If x <= rAnz Or s = y Then
                                If fRead(x).IND > 0 Then
                                    fRead(x).BEZ = feld
                                End If
                            End If
                            feld = ""
                            ' Resetting `x` before the call makes the next row start at column 1.
                            ' `CSVReadFile_SetData_Safe` also clears `fRead` values, and a failure
                            ' stops the read.
                            x = 0
                            If Not CSVReadFile_SetData_Safe(fRead) Then
                                CSV_ReadFile_Safe = False
                                Exit For
                            End If
                        Case TrennZeichen
                            ' A separator right before CR does not advance the column, which
                            ' mirrors how the header ignores a trailing separator.
                            If naechstes <> vbCr Then
                                x += 1
                                If Not (x > rAnz) Then
                                    If fRead(x).IND > 0 Then
                                        fRead(x).BEZ = feld
                                    End If
                                End If
                                feld = ""
                            End If
                        Case Else
                            ' LF outside quotes is dropped, so a CR LF pair ends a record only
                            ' once.
                            If zeichen <> vbLf Then
                                feld &= zeichen
                            End If
                    End Select
                End If
            End If
        Next
        Me.Cursor = Cursors.Default
        If Err.Number > 0 Then
            CSV_ReadFile_Safe = False
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Appends one entry to `Grund.SafeImpo` from the current row in `fdata`, routing each column
    ''' by its `IND`. Missing key, dates and category are then filled with defaults.
    ''' </summary>
    Private Function CSVReadFile_SetData_Safe(fdata() As DVVVA) As Boolean
        On Error Resume Next
        Dim s, x As Integer
        Dim symbolText As String = ""
        CSVReadFile_SetData_Safe = True
        ' The new entry goes one past the current count. The array is grown with `Preserve` so
        ' earlier imports stay.
        x = Grund.sAnzImpo + 1
        ReDim Preserve Grund.SafeImpo(x)
        For s = 1 To rAnz
            Select Case fdata(s).IND
                Case 1
                    Grund.SafeImpo(x).sName = Delete_Characters(fdata(s).BEZ)
                Case 2
                    Grund.SafeImpo(x).sUrl = Delete_Characters(fdata(s).BEZ)
                Case 3
                    Grund.SafeImpo(x).SUser = Delete_Characters(fdata(s).BEZ)
                Case 4
                    ' The password is stored through `Grund.StringToSecure` and, unlike the other
                    ' fields, is not passed through `Delete_Characters`.
                    Grund.SafeImpo(x).sPass = Grund.StringToSecure(fdata(s).BEZ)
                Case 5
                    Grund.SafeImpo(x).sGDate = Delete_Characters(fdata(s).BEZ)
                Case 6
                    Grund.SafeImpo(x).sEDate = Delete_Characters(fdata(s).BEZ)
                Case 7
                    Grund.SafeImpo(x).KEY = Delete_Characters(fdata(s).BEZ)
                Case 8
                    Grund.SafeImpo(x).sInfo = Delete_Characters(fdata(s).BEZ)
                Case 9
                    ' The "Title" target is stored in `sSort`.
                    Grund.SafeImpo(x).sSort = Delete_Characters(fdata(s).BEZ)
                Case 10
                    Grund.SafeImpo(x).sLnk = Delete_Characters(fdata(s).BEZ)
                Case 11
                    ' An empty value leaves `FavNET` unchanged. Text that `CInt` can't convert
                    ' raises an error, which makes the function return False.
                    If Delete_Characters(fdata(s).BEZ) <> "" Then Grund.SafeImpo(x).FavNET = CInt(Delete_Characters(fdata(s).BEZ))
                Case 12
                    Grund.SafeImpo(x).sCat = Delete_Characters(fdata(s).BEZ)
                Case 13
                    Grund.SafeImpo(x).sBytes = Nothing
                    symbolText = fdata(s).BEZ
                    If symbolText <> "" Then
                        ' The icon column is Base64 text decoded into bytes. An empty cell leaves
                        ' `sBytes` as Nothing.
                        Grund.SafeImpo(x).sBytes = System.Convert.FromBase64String(symbolText)
                    End If
            End Select
        Next
        If Grund.SafeImpo(x).KEY = "" Then
            Grund.SafeImpo(x).KEY = System.Guid.NewGuid().ToString()
        End If
        If Grund.SafeImpo(x).sGDate = "" Then
            ' Both dates default to the current time, formatted as "dd.MM.yyyy HH:mm".
            Grund.SafeImpo(x).sGDate = Format(Now, "dd.MM.yyyy HH:mm")
        End If
        If Grund.SafeImpo(x).sEDate = "" Then
            Grund.SafeImpo(x).sEDate = Format(Now, "dd.MM.yyyy HH:mm")
        End If
        If Grund.SafeImpo(x).sCat = "" Then
            ' Without a category column, the entry is grouped under the imported file's name.
            Grund.SafeImpo(x).sCat = Grund.GetFileNameOfPath(Grund.ImportSafe_CSVfile)
        End If
        ' Clears every column value so the next row starts empty.
        For s = 1 To rAnz
            fdata(s).BEZ = ""
        Next
        ' Raising `sAnzImpo` to the new index is what makes the entry count.
        Grund.sAnzImpo = x
        If Err.Number > 0 Then
            CSVReadFile_SetData_Safe = False
        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Removes braces, semicolons, commas and `Grund.ANF` from a field value. Nothing compares
    ''' equal to "" in Visual Basic, so it also yields "".
    ''' </summary>
    Private Function Delete_Characters(mText As String) As String
        If mText <> "" Then
            mText = mText.Replace("{", "")
            mText = mText.Replace("}", "")
            mText = mText.Replace(";", "")
            mText = mText.Replace(",", "")
            mText = mText.Replace(Grund.ANF, "")
            Return mText
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Lines are split at CR LF, so no line keeps a stray LF.
    ''' </summary>
    Private Function FristLineGetString_CSV_Default(cfilename As String, cline As Integer) As String
        ' Returns line `cline` of the file, counted 1-based from the start, or from the end when
        ' negative. Zero, or an index outside the file, returns "".
        On Error Resume Next
        FristLineGetString_CSV_Default = ""
        Dim zeilen() As String = My.Computer.FileSystem.ReadAllText(cfilename, System.Text.Encoding.Default).Split(New String() {vbCrLf}, StringSplitOptions.None)
        If zeilen(0) IsNot Nothing Then
            ' A semicolon is checked last, so a first line holding both characters selects ";".
            ' With neither, `TrennZeichen` keeps its previous value.
            If zeilen(0).Contains(",") Then
                TrennZeichen = ","
            End If
            If zeilen(0).Contains(";") Then
                TrennZeichen = ";"
            End If
        End If
        If cline > 0 Then
            FristLineGetString_CSV_Default = zeilen(cline - 1)
        ElseIf cline < 0 Then
            ' A file ending in CR LF splits into a trailing empty element, so -1 gives the last
            ' real line: for "a", "b", "c", "" it reads index 4 - 1 - 1 = 2, which is "c".
            FristLineGetString_CSV_Default = zeilen(zeilen.Length + cline - 1)
        End If
        ' An index outside the array raises an error, which `Resume Next` turns into an empty
        ' result here.
        If Err.Number > 0 Then
            FristLineGetString_CSV_Default = ""
        End If
        On Error GoTo 0
    End Function

#End Region

End Class
