' Drives the calendar tab of the main form: it loads calendar entries from an encrypted file into
' the shared Grund.TER array, reacts to selection, double-click, Enter and right-click in the
' ListCal list, and writes the array back. Each list row carries a Tag whose first character marks
' its kind. The selection handler parses that tag into ListTag, ListCalIndex and the
' Grund.Form81_* fields, and the double-click handler and the Intern_Cal* helpers read them, so
' selection must be handled before those run. Editing goes through the Form81 dialog, after which
' the list is either patched in place or rebuilt with ListCal_Load. Grund.TER is 1-based with slot
' 0 unused, Grund.TPAnz holds its count, and Grund.DataCal_Edit marks whether Calender_Save has to
' write.
Partial Public Class Form1
   Inherits System.Windows.Forms.Form

   'Reiter Kalender
   'Reiter Kalender

   Private Sub ListCal_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListCal.ItemSelectionChanged
      ' Errors in this handler, such as a row without a third subitem or a tag that does not
      ' parse, are skipped so that the rest of the menu setup still runs.
      On Error Resume Next
      ' Cleared on every change, so a deselect or a row without holiday text leaves it empty; the
      ' double-click "?" case checks it.
      ListCalFeierTag = ""
      If e.IsSelected Then
         ListTag = e.Item.Tag.ToString
         ' Stored 1-based so that 0 can mean no selection; Intern_CalEdit and Intern_CalDelete
         ' subtract 1 to reach the row again.
         ListCalIndex = e.ItemIndex + 1
         ListCalFeierTag = e.Item.SubItems(2).Text
         ' Every command starts hidden or disabled, and each tag kind below turns on only what
         ' applies to it.
         ContextC_CalTerNew.Visible = False
         ContextC_CalTerEdit.Enabled = False
         ContextC_CalTerDelete.Enabled = False
         ContextC_ShowGebData.Visible = False
         SymbolCalNew.Visible = False
         SymbolCalEdit.Visible = False
         ' The first tag character marks the row kind: "*" is followed by a date, "+" and "-" by
         ' an index into Grund.TER, "|" and the GKEY, "#" by a number, while "?" and "~" only
         ' reset the dialog fields here.
         Select Case ListTag.Substring(0, 1)
            Case "?"
               Grund.Form81_Index = 0
               Grund.Form81_Date = ""
            Case "~"
               Grund.Form81_Index = 0
               Grund.Form81_Date = ""
            Case "*"
               ' With write protection set, nothing is offered for the day row and the Form81
               ' fields keep their previous values.
               If Grund.Schreibschutz Then
                  ContextC_CalTerNew.Visible = False
                  SymbolCalNew.Visible = False
               Else
                  Grund.Form81_Index = 0
                  ' The tag text after the star is the date, and it goes to the dialog together
                  ' with index 0.
                  Grund.Form81_Date = ListTag.Replace("*", "")
                  ContextC_CalTerNew.Visible = True
                  ContextC_CalTerNew.Visible = True
                  SymbolCalNew.Visible = True
               End If
            Case "+"
               If Grund.Schreibschutz Then
                  ContextC_CalTerEdit.Enabled = False
                  ContextC_CalTerDelete.Enabled = False
                  SymbolCalEdit.Visible = False
               Else
                  ContextC_CalTerEdit.Enabled = True
                  ContextC_CalTerDelete.Enabled = True
                  SymbolCalEdit.Visible = True
                  ' Example: a tag "+7|K" splits into "+7" and "K", which gives Form81_Index 7 and
                  ' the Datum of Grund.TER(7).
                  Dim works() As String = Split(ListTag, "|")
                  Grund.Form81_Index = CInt(works(0).Replace("+", ""))
                  Grund.Form81_Date = Grund.TER(Grund.Form81_Index).Datum
               End If
            Case "-"
               If Grund.Schreibschutz Then
                  ContextC_CalTerEdit.Enabled = False
                  ContextC_CalTerDelete.Enabled = False
                  SymbolCalEdit.Visible = False
               Else
                  ContextC_CalTerEdit.Enabled = True
                  ContextC_CalTerDelete.Enabled = True
                  SymbolCalEdit.Visible = True
                  ' Same parsing as the "+" case; only the removed prefix character differs.
                  Dim works() As String = Split(ListTag, "|")
                  Grund.Form81_Index = CInt(works(0).Replace("-", ""))
                  Grund.Form81_Date = Grund.TER(Grund.Form81_Index).Datum
               End If
            Case "#"
               ContextC_ShowGebData.Visible = True
               ' The whole remainder is the number, kept in Form81_Index for
               ' Intern_ShowFileGebData on double-click.
               Grund.Form81_Index = CInt(ListTag.Replace("#", ""))
         End Select
      Else
         ' On deselection the index returns to 0, so Intern_CalEdit and Intern_CalDelete do
         ' nothing until a row is selected again.
         SymbolCalNew.Visible = False
         ContextC_CalTerNew.Visible = False
         ContextC_ShowGebData.Visible = False
         ListCalIndex = 0
         ' Rows of ListGrpAll are also deselected and unfocused unless NoItemSelect is set.
         If ListGrpAll IsNot Nothing And NoItemSelect = False Then
            If ListGrpAll.Items.Count > 0 Then
               For i = 0 To ListGrpAll.Items.Count - 1
                  ListGrpAll.Items(i).Selected = False
                  ListGrpAll.Items(i).Focused = False
               Next
            End If
         End If
      End If
      ' Runs for both selection and deselection.
      Ani_InfoNull()
      On Error GoTo 0
   End Sub

   Private Sub ListCal_DoubleClick(sender As Object, e As System.EventArgs) Handles ListCal.DoubleClick
      ' Relies on ListTag and the Form81 fields set by the selection handler; with an empty
      ' ListTag nothing happens.
      On Error Resume Next
      ContextC_CalTerEdit.Tag = ""
      If ListTag <> "" Then
         Select Case ListTag.Substring(0, 1)
            Case "?"
               If ListCalFeierTag <> "" Then
                  If Grund.ASet.f7_Extern4 <> "" Then
                     ' Example: holiday text "(X)" and tag "?Y" give "X Y", which replaces the
                     ' "#Extern0#" placeholder in the f7_Extern4 template before the result is
                     ' opened.
                     Dim works As String = " " & ListTag.Replace("?", "")
                     Dim works1 As String = Grund.ASet.f7_Extern4.Replace("#Extern0#", ListCalFeierTag.Replace("(", "").Replace(")", "") & works)
                     Grund.OpenDocument(works1, True)
                  End If
                  ListCal.Focus()
               End If
            Case "~"
               Intern_Cal()
               ListCal.Focus()
            Case "+"
               If Grund.Schreibschutz = False Then
                  ' A "+" row points at a Temp entry; the loop looks for the first non-Temp entry
                  ' whose KeyOne equals that entry's GKEY and opens the dialog on it, so nothing
                  ' opens when none matches.
                  Dim works() As String = Split(ListTag, "|")
                  Grund.Form81_Index = CInt(works(0).Replace("+", ""))
                  Dim findIndex As Integer = 0
                  For i = 1 To Grund.TPAnz
                     findIndex = 0
                     If Grund.TER(i).Temp = False Then
                        If Grund.TER(i).KeyOne = Grund.TER(Grund.Form81_Index).GKEY Then
                           findIndex = i
                           Exit For
                        End If
                     End If
                  Next
                  If findIndex > 0 Then
                     Grund.Form81_Index = findIndex
                     Grund.Form81_Date = Grund.TER(findIndex).Datum
                     Grund.Form81_View = False
                     Form81.ShowDialog()
                     ' Form81 is a default form instance, so setting it to Nothing after
                     ' ShowDialog makes the next use create a fresh form.
                     Form81 = Nothing
                     ' The list is rebuilt only when the dialog reports success through Form81_OK.
                     If Grund.Form81_OK Then ListCal_Load(False)
                  End If
               End If
            Case "-"
               If Grund.Schreibschutz = False Then
                  Dim works() As String = Split(ListTag, "|")
                  Grund.Form81_Index = CInt(works(0).Replace("-", ""))
                  ' A "-" row is edited directly through Intern_CalEdit, which compares the entry
                  ' before and after the dialog.
                  Grund.Form81_Date = Grund.TER(Grund.Form81_Index).Datum
                  Grund.Form81_View = False
                  Intern_CalEdit()
               End If
            Case "*"
               If Grund.Schreibschutz = False Then
                  Grund.Form81_Index = CInt(ListTag.Replace("*", ""))
                  Grund.Form81_Date = ListTag.Replace("*", "")
                  ' Form81_View is True for the "*" row and Intern_CalNew, and False when an
                  ' existing entry is edited.
                  Grund.Form81_View = True
                  Form81.ShowDialog()
                  Form81 = Nothing
                  If Grund.Form81_OK Then
                     ' f8_CalTermin is raised after each successful dialog on this path and in
                     ' Intern_CalNew and Intern_CalEdit.
                     Grund.ASet.f8_CalTermin = True
                     ListCal_Load(False)
                  End If
               End If
            Case "#"
               ' Form81_Index was set from the "#" tag by the selection handler.
               Intern_ShowFileGebData(Grund.Form81_Index)
               ListCal.Focus()
         End Select
      End If
      On Error GoTo 0
   End Sub

   Private Sub ListCal_KeyDown(sender As Object, e As KeyEventArgs) Handles ListCal.KeyDown
      ' Enter does the same as a double-click on the selected row.
      If e.KeyCode = Keys.Enter Then ListCal_DoubleClick(sender, e)
   End Sub

   Private Sub ListCal_MouseDown(sender As Object, e As MouseEventArgs) Handles ListCal.MouseDown
      On Error Resume Next
      If e.Button = MouseButtons.Right Then
         ' A right click first selects the row under the cursor, so the selection handler sets up
         ' the menu items for that row before the menu appears; a click on empty space shows
         ' nothing.
         Dim ClickItem As ListViewItem = ListCal.GetItemAt(e.X, e.Y)
         If ClickItem IsNot Nothing Then
            ClickItem.Selected = True
            ClickItem.Focused = True
            ClickItem.EnsureVisible()
            ListCal.ContextMenuStrip = ContextC
            ContextC.Show(ListCal, e.X, e.Y)
         End If
      End If
      On Error GoTo 0
   End Sub

   Private Sub TimerDateCal_Tick(sender As Object, e As EventArgs) Handles TimerDateCal.Tick
      On Error Resume Next
      If Grund.ASet.f7_CalView Then
         ' Weekday with vbSunday returns 1 for Sunday through 7 for Saturday, matching the Case
         ' values below.
         Dim tagNr As Integer = Weekday(Now, vbSunday)
         Dim TagName As String = ""
         Select Case tagNr
            Case 1
               TagName = "Sonntag"
            Case 2
               TagName = "Montag"
            Case 3
               TagName = "Dienstag"
            Case 4
               TagName = "Mittwoch"
            Case 5
               TagName = "Donnerstag"
            Case 6
               TagName = "Freitag"
            Case 7
               TagName = "Samstag"
         End Select
         Dim newString As String = TagName & ",  " & Format(Now, "dd.MM.yyyy  HH:mm:ss")
         ' The label is assigned only when the text differs, so most ticks within the same second
         ' change nothing.
         If PanelLab.Text <> newString Then PanelLab.Text = newString
      Else
         ' Once calendar view is off the timer stops itself and is not restarted here.
         TimerDateCal.Enabled = False
      End If
      On Error GoTo 0
   End Sub

   Private Sub Calender_Open()
      ' Errors in loading are skipped but recorded in CalOpenERR at the end, and Calender_Save
      ' reads that flag.
      On Error Resume Next
      CalOpenERR = False
      ' Hidden up front and shown again below only if an old entry is found.
      ContextC_CalTerDeleteOld.Visible = False
      If Grund.ASet.f7_CalView Then
         If IO.File.Exists(Grund.DataFolder & Grund.CalFile) Then
            '░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░
            Dim dt As DateTime = Now
            '░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░
            Dim worksTemp1 As String = Grund.TempFolder & Guid.NewGuid.ToString
            ' Two fresh temp names: the data file is copied to the first and decrypted into the
            ' second, so the data file itself is only read by the copy.
            Dim worksTemp2 As String = Grund.TempFolder & Guid.NewGuid.ToString
            If IO.File.Exists(worksTemp1) Then IO.File.Delete(worksTemp1)
            If IO.File.Exists(worksTemp2) Then IO.File.Delete(worksTemp2)
            IO.File.Copy(Grund.DataFolder & Grund.CalFile, worksTemp1)
            ' Only a file recognised as encrypted is read; otherwise nothing is loaded and
            ' Grund.TER keeps its earlier contents.
            If Database_Crypt_IsAESFile(AES_Calender, Grund.DataFolder & Grund.CalFile) Then
               If Database_Crypt(AES_Calender, DefaultAESPass, False, worksTemp1, worksTemp2) Then
                  If IO.File.Exists(worksTemp2) Then
                     Stream_OPEN = New IO.FileStream(worksTemp2, IO.FileMode.Open, IO.FileAccess.Read)
                     ' The decrypted stream must start with HeaderCalender, then a record count,
                     ' then that many records.
                     Dim right As String = OpenID_STR_KENN(HeaderCalender.Length)
                     If right = HeaderCalender Then
                        Grund.TPAnz = 0
                        ' An array holding only slot 0, so entries start at index 1.
                        Grund.TER = New Grund.TERM(Grund.TPAnz) {}
                        Dim works As Integer = OpenID_INT()
                        Dim TerDeleteOld As Integer = 0
                        If works > 0 Then
                           For i = 1 To works
                              Dim tem As New Grund.TERM With {
                                 .GKEY = OpenID_STR(),
                                 .KeyOne = OpenID_STR(),
                                 .Name = OpenID_STR(),
                                 .Datum = OpenID_STR(),
                                 .Time = OpenID_STR(),
                                 .OneDay = OpenID_BOL(),
                                 .Interval = OpenID_INT(),
                                 .Farbe = OpenID_INT()
                              }
                              ' IntervalMonth is stored as text; an empty value defaults to 2.
                              Dim worksT As String = OpenID_STR()
                              If worksT <> "" Then
                                 tem.IntervalMonth = CInt(worksT)
                              Else
                                 tem.IntervalMonth = 2
                              End If
                              ' These reads only advance the stream past fields that are not used,
                              ' keeping it in step with the layout Calender_Save writes.
                              worksT = OpenID_STR()
                              worksT = OpenID_STR()
                              Dim DataCal_Edit1 As Boolean = OpenID_BOL()
                              ' Calender_Save always writes True here, so a record with False
                              ' marks the data as needing a save.
                              If Not DataCal_Edit1 Then Grund.DataCal_Edit = True
                              Dim worksI As Integer = OpenID_INT()
                              worksI = OpenID_INT()

                              ' Records with an empty date are read but dropped.
                              If tem.Datum <> "" Then
                                 Dim works1 As String = tem.Time
                                 If works1 = "" Or tem.OneDay Then works1 = "0000"
                                 ' SortT orders by date, then time, then name; a one-day entry or
                                 ' one without time gets "0000", while a Time of "14:30"
                                 ' contributes "1430".
                                 tem.SortT = Format(CDate(tem.Datum), "yyyyMMdd") & works1.Replace(":", "") & tem.Name
                                 Grund.TPAnz += 1
                                 ' The array grows by one slot per kept entry.
                                 ReDim Preserve Grund.TER(Grund.TPAnz)
                                 Grund.TER(Grund.TPAnz) = tem

                                 ' Entries more than 365 days in the past with Interval 0 are
                                 ' counted to decide whether the delete-old menu item is shown.
                                 Dim TagDifferenz As Long = DateDiff("d", CDate(tem.Datum), Now)
                                 If TagDifferenz > 365 And tem.Interval = 0 Then
                                    TerDeleteOld += 1
                                 End If
                              End If

                           Next
                        End If
                        If TerDeleteOld > 0 Then
                           ContextC_CalTerDeleteOld.Visible = True
                        Else
                           ContextC_CalTerDeleteOld.Visible = False
                        End If
                     End If
                     Stream_OPEN.Flush()
                     Stream_OPEN.Close()
                  End If
               End If
            End If
            ' Both temp files are removed whether or not reading succeeded.
            Grund.SafeDelete(worksTemp1)
            Grund.SafeDelete(worksTemp2)
            '░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░
            Dim time As TimeSpan = Now.Subtract(dt)
            ' Elapsed time goes to debug output only.
            Debug.Print(" |Kalender geöffnet".PadRight(30, " "c) & CInt(time.TotalMilliseconds).ToString.PadLeft(4, " "c) & " ms")
            '░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░
         End If
      End If
      ' An error anywhere above sets CalOpenERR.
      If Err.Number > 0 Then CalOpenERR = True
      On Error GoTo 0
   End Sub

   Private Sub Calender_Save()
      On Error Resume Next
      ' If loading failed, nothing is written and control jumps straight to the cleanup at Raus.
      If CalOpenERR Then GoTo Raus
      ' Writes only when DataCal_Edit was set by a change or by the loader.
      If Grund.DataCal_Edit Then
         '░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░
         Dim dt As DateTime = Now
         '░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░
         Dim anz As Integer = 0
         ' Temp entries are dropped first and never written; tn starts with only slot 0 to keep
         ' the 1-based layout.
         Dim tn(anz) As Grund.TERM
         For w = 1 To Grund.TPAnz
            If Grund.TER(w).Temp = False Then
               anz += 1
               ReDim Preserve tn(anz)
               tn(anz) = Grund.TER(w)
            End If
         Next
         Grund.TPAnz = anz
         ReDim Grund.TER(Grund.TPAnz)
         ' Grund.TER is replaced by the compacted array.
         Grund.TER = tn
         tn = Nothing
         Dim worksTemp1 As String = Grund.TempFolder & Guid.NewGuid.ToString
         Dim worksTemp2 As String = Grund.TempFolder & Guid.NewGuid.ToString
         If IO.File.Exists(worksTemp1) Then IO.File.Delete(worksTemp1)
         If IO.File.Exists(worksTemp2) Then IO.File.Delete(worksTemp1)
         ' The records go into a plain temp file first; encryption then produces the second file.
         Stream_WRITE = New IO.FileStream(worksTemp1, IO.FileMode.Create, IO.FileAccess.Write)
         SaveID_STR_KENN(HeaderCalender)
         SaveID_INT(Grund.TPAnz)
         For w = 1 To Grund.TPAnz
            SaveID_STR(Grund.TER(w).GKEY)
            SaveID_STR(Grund.TER(w).KeyOne)
            SaveID_STR(Grund.TER(w).Name)
            SaveID_STR(Grund.TER(w).Datum)
            SaveID_STR(Grund.TER(w).Time)
            SaveID_BOL(Grund.TER(w).OneDay)
            SaveID_INT(Grund.TER(w).Interval)
            SaveID_INT(Grund.TER(w).Farbe)
            ' Field order must match Calender_Open; the two empty strings, True and 99 fill the
            ' fields that the loader skips.
            SaveID_STR(CStr(Grund.TER(w).IntervalMonth))
            SaveID_STR("")
            SaveID_STR("")
            SaveID_BOL(True)
            SaveID_INT(99)
            SaveID_INT(99)
         Next
         Stream_WRITE.Flush()
         Stream_WRITE.Close()

         ' The data file is replaced only when encryption produced its output file.
         If Database_Crypt(AES_Calender, DefaultAESPass, True, worksTemp1, worksTemp2) Then
            If IO.File.Exists(worksTemp2) Then
               If IO.File.Exists(Grund.DataFolder & Grund.CalFile) Then
                  Grund.SafeDelete(Grund.DataFolder & Grund.CalFile)
               End If
               IO.File.Move(worksTemp2, Grund.DataFolder & Grund.CalFile)
               ' After the move the file keeps only the Archive attribute.
               IO.File.SetAttributes(Grund.DataFolder & Grund.CalFile, IO.FileAttributes.Archive)
            End If
         End If
         Grund.SafeDelete(worksTemp1)
         Grund.SafeDelete(worksTemp2)
         '░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░
         Dim time As TimeSpan = Now.Subtract(dt)
         Debug.Print(" |Kalender gespeichert".PadRight(30, " "c) & CInt(time.TotalMilliseconds).ToString.PadLeft(4, " "c) & " ms")
         '░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░░
      End If
Raus:
      ' When loading failed or an error occurred while saving, the calendar file in the data
      ' folder is deleted.
      If CalOpenERR Or Err.Number > 0 Then
         Grund.SafeDelete(Grund.DataFolder & Grund.CalFile)
      End If
      On Error GoTo 0
   End Sub

   Private Sub LabCalName_MouseEnter()
      ' Hover colours: near black in dark mode, gray in light mode; LabCalName_MouseLeave restores
      ' SlateGray or Silver.
      If Grund.ASet.f1_DarkMode Then
         LabCalNameTop.BackColor = Color.FromArgb(30, 30, 30)
         LabCalNameTop.ForeColor = Color.Gainsboro
         LabCalNameTopSize.BackColor = Color.FromArgb(30, 30, 30)
         LabCalNameTopSize.ForeColor = Color.Gainsboro
         CalSplitter.BackColor = Color.FromArgb(30, 30, 30)
      Else
         LabCalNameTop.BackColor = Color.Gray
         LabCalNameTop.ForeColor = Color.White
         LabCalNameTopSize.BackColor = Color.Gray
         LabCalNameTopSize.ForeColor = Color.White
         CalSplitter.BackColor = Color.Gray
      End If
   End Sub

   Private Sub LabCalName_MouseLeave()
      If Grund.ASet.f1_DarkMode Then
         LabCalNameTop.BackColor = Color.SlateGray
         LabCalNameTop.ForeColor = Color.White
         LabCalNameTopSize.BackColor = Color.SlateGray
         LabCalNameTopSize.ForeColor = Color.White
         CalSplitter.BackColor = Color.SlateGray
      Else
         LabCalNameTop.BackColor = Color.Silver
         LabCalNameTop.ForeColor = Color.White
         LabCalNameTopSize.BackColor = Color.Silver
         LabCalNameTopSize.ForeColor = Color.White
         CalSplitter.BackColor = Color.Silver
      End If
   End Sub

   ''' <summary>
   ''' Both header labels share the same hover and click behaviour.
   ''' </summary>
   Private Sub LabCalNameTop_MouseEnter(sender As Object, e As System.EventArgs) Handles LabCalNameTop.MouseEnter
      LabCalName_MouseEnter()
   End Sub

   Private Sub LabCalNameTop_MouseLeave(sender As Object, e As System.EventArgs) Handles LabCalNameTop.MouseLeave
      LabCalName_MouseLeave()
   End Sub

   Private Sub LabCalNameTopSize_MouseEnter(sender As Object, e As System.EventArgs) Handles LabCalNameTopSize.MouseEnter
      LabCalName_MouseEnter()
   End Sub

   Private Sub LabCalNameTopSize_MouseLeave(sender As Object, e As System.EventArgs) Handles LabCalNameTopSize.MouseLeave
      LabCalName_MouseLeave()
   End Sub

   Private Sub LabCalNameTopsize_Click(sender As Object, e As System.EventArgs) Handles LabCalNameTopSize.Click
      ' The header click opens Intern_Cal only without write protection, whereas the "~" row
      ' double-click calls it without this check.
      If Grund.Schreibschutz = False Then Intern_Cal()
   End Sub

   Private Sub LabCalNameTop_Click(sender As Object, e As System.EventArgs) Handles LabCalNameTop.Click
      If Grund.Schreibschutz = False Then Intern_Cal()
   End Sub

   Private Sub Intern_Mark_Heute()
      On Error Resume Next
      Dim findIndex As Integer
      ' Day rows carry "*" plus the date as dd.MM.yyyy, so today's row is found by an exact tag
      ' match.
      Dim GetIndexString As String = "*" & Format(Now, "dd.MM.yyyy")
      For i = 0 To ListCal.Items.Count - 1
         If ListCal.Items(i).Tag.ToString = GetIndexString Then
            ' Stored plus one so that 0 means not found.
            findIndex = i + 1
            Exit For
         End If
      Next
      If findIndex > 0 Then
         ' The list scrolls to the last row first and then to the found row.
         ListCal.Items(ListCal.Items.Count - 1).EnsureVisible()
         findIndex -= 1
         ListCal.Items(findIndex).Focused = True
         ListCal.Items(findIndex).Selected = True
         ListCal.Items(findIndex).EnsureVisible()
         ListCal.Focus()
      End If
      ' Falls back to the first row when today has no row or an error occurred; on an empty list
      ' this raises again and is skipped by On Error Resume Next.
      If Err.Number > 0 Or findIndex = 0 Then
         findIndex = 0
         ListCal.Items(findIndex).EnsureVisible()
         ListCal.Items(findIndex).Focused = True
         ListCal.Items(findIndex).Selected = True
         ListCal.Focus()
      End If
      On Error GoTo 0
   End Sub

   Private Sub Intern_CalNew()
      If Grund.Schreibschutz = False Then
         ' Same as the "*" double-click path: the date from the tag goes to the dialog with
         ' Form81_View True.
         Grund.Form81_Date = ListTag.Replace("*", "")
         Grund.Form81_View = True
         Form81.ShowDialog()
         Form81 = Nothing
         If Grund.Form81_OK Then
            Grund.ASet.f8_CalTermin = True
            ListCal_Load(False)
         End If
      End If
   End Sub

   Private Sub Intern_CalEdit()
      On Error Resume Next
      If Grund.Schreibschutz = False Then
         ' ListCalIndex is 1-based; the 0 set by a deselect fails this check.
         If ListCalIndex > 0 And ListCalIndex <= ListCal.Items.Count Then
            ' Date, interval, key and one-day flag are saved before the dialog, because a change
            ' in any of them can alter which rows an entry fills.
            Dim WorksDatum As String = Grund.TER(Grund.Form81_Index).Datum
            Dim WorksInterval As Integer = Grund.TER(Grund.Form81_Index).Interval
            Dim WorksKey As String = Grund.TER(Grund.Form81_Index).GKEY
            Dim WorksOneDay As Boolean = Grund.TER(Grund.Form81_Index).OneDay
            Grund.Form81_View = False
            Form81.ShowDialog()
            Form81 = Nothing
            If Grund.Form81_OK Then
               Grund.ASet.f8_CalTermin = True
               ' If none of them changed, the row stays where it is and only its cells are
               ' rewritten; otherwise the whole list is rebuilt.
               If WorksDatum = Grund.TER(Grund.Form81_Index).Datum And WorksInterval = Grund.TER(Grund.Form81_Index).Interval And WorksKey = Grund.TER(Grund.Form81_Index).GKEY And WorksOneDay = Grund.TER(Grund.Form81_Index).OneDay Then
                  If Grund.TER(Grund.Form81_Index).OneDay Then
                     ListCal.Items(ListCalIndex - 1).SubItems(1).Text = ""
                  Else
                     ListCal.Items(ListCalIndex - 1).SubItems(1).Text = Grund.TER(Grund.Form81_Index).Time
                  End If
                  ListCal.Items(ListCalIndex - 1).SubItems(2).Text = Grund.TER(Grund.Form81_Index).Name
                  ' The image index is Farbe offset by 4.
                  ListCal.Items(ListCalIndex - 1).ImageIndex = Grund.TER(Grund.Form81_Index).Farbe + 4
                  If ListCal.Items.Count > 0 Then
                     ListCal.Columns(0).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                     ListCal.Columns(1).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                     ' Column 2 gets a fixed width of 186 when f8_CalWidth is "Maximal" and 146
                     ' otherwise; the other columns fit their content.
                     If Grund.ASet.f8_CalWidth = "Maximal" Then
                        ListCal.Columns(2).Width = 186
                     Else
                        ListCal.Columns(2).Width = 146
                     End If
                     ListCal.Columns(3).AutoResize(ColumnHeaderAutoResizeStyle.ColumnContent)
                  End If
                  If Grund.ASet.f8_MonatTag Then
                     ' Column 0 gets 10 extra pixels when f8_MonatTag is set.
                     ListCal.Columns(0).Width += 10
                  End If
                  ListCal.Items(ListCalIndex - 1).Selected = True
                  ListCal.Items(ListCalIndex - 1).Focused = True
                  ListCal.EnsureVisible(ListCalIndex - 1)
                  ListCal.Focus()
               Else
                  ListCal_Load(False)
               End If
            End If
         End If
      End If
      On Error GoTo 0
   End Sub

   Private Sub Intern_CalDelete()
      On Error Resume Next
      If ListCalIndex > 0 And ListCalIndex <= ListCal.Items.Count Then
         ' The answer is compared only with Grund.NEIN; any other answer goes on to delete.
         Dim works As Integer = Grund.MSG_SHOW(Me, 3, 2, 4, "Möchten Sie den Eintrag " & Grund.ANF & Grund.TER(Grund.Form81_Index).Name & Grund.ANF & " dauerhaft löschen?", "")
         If works = Grund.NEIN Then Exit Sub
         HeuteAniESC = True
         Dim Interval As Boolean = False
         ' The interval flag starts from the removed entry; kept entries can set it below.
         If Grund.TER(Grund.Form81_Index).Interval > 0 Then Interval = True

         Grund.Form81_KEY = ""
         Dim anz As Integer = 0
         Dim tn(anz) As Grund.TERM
         For w = 1 To Grund.TPAnz
            ' Keeps every entry except the selected one, Temp entries and all entries sharing the
            ' selected GKEY, so every entry with that key is removed together.
            If w <> Grund.Form81_Index And Grund.TER(w).Temp = False Then
               If Grund.TER(Grund.Form81_Index).GKEY <> Grund.TER(w).GKEY Then
                  anz += 1
                  ReDim Preserve tn(anz)
                  tn(anz) = Grund.TER(w)
                  If tn(anz).Interval > 0 Then Interval = True
               End If
            End If
         Next
         Grund.TPAnz = anz
         ReDim Grund.TER(Grund.TPAnz)
         Grund.TER = tn
         tn = Nothing

         ' KeySort(0) stays Nothing and Array.Sort places a null key first, so slot 0 stays at
         ' index 0 while entries 1 to TPAnz are sorted by SortT and Grund.TER moves in step.
         Dim KeySort(Grund.TPAnz) As String
         For i = 1 To Grund.TPAnz
            KeySort(i) = Grund.TER(i).SortT
         Next
         Array.Sort(KeySort, Grund.TER)
         Grund.DataCal_Edit = True
         ' Entries with an interval fill several rows, so the list is rebuilt when the removed or a
         ' kept entry has one. Otherwise the rows are patched in place.
         If Interval Then
            ListCal_Load(False)
         Else
            ' Sorting changed the indexes, so each kept entry's row gets its tag rewritten: the
            ' first row whose tag contains the GKEY receives the prefix, the new index, "|" and
            ' the GKEY.
            For u = 1 To Grund.TPAnz
               Dim findindex As Integer = 0
               Dim z As Integer
               For z = 0 To ListCal.Items.Count - 1
                  If InStr(ListCal.Items(z).Tag.ToString, Grund.TER(u).GKEY) > 0 Then
                     findindex = z + 1
                     Exit For
                  End If
               Next
               If findindex > 0 Then
                  Dim vor As String
                  Select Case Grund.TER(u).Temp
                     Case True
                        vor = "+"
                     Case False
                        vor = "-"
                  End Select
                  ' z still points at the matching row because Exit For left the loop early.
                  ListCal.Items(z).Tag = vor & u & "|" & Grund.TER(u).GKEY
               End If
            Next
            ' Example: ListCalIndex 5 removes row 4 and then selects row 3, the row above;
            ' deleting the first row leaves 0 and falls back to Intern_Mark_Heute.
            Dim works_int As Integer = ListCalIndex
            ListCal.Items(ListCalIndex - 1).Remove()
            works_int -= 1
            If works_int > 0 And works_int <= ListCal.Items.Count Then
               ListCal.Items(works_int - 1).Selected = True
               ListCal.Items(works_int - 1).Focused = True
               ListCal.EnsureVisible(works_int - 1)
               ListCal.Focus()
            Else
               Intern_Mark_Heute()
            End If
            ' The animation is restarted only on the in-place path; the rebuild path goes through
            ' ListCal_Load instead.
            HeuteAni_Start()
         End If
      End If
      On Error GoTo 0
   End Sub

End Class
