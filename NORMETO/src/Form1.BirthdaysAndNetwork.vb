' Handles birthday reminders and a lock file that guards a shared data folder, plus a few helpers
' called from other forms. Birthday_ShowTime runs Birthday_GetTime, which fills GEB (entries from
' index 1, count in iGEB) from DATA records and sorts it with Birthday_SortbyTime; a non-empty
' list opens Form5. NetWork_START_LOCK reads the lock through NetWork_Access and either holds the
' lock file open for writing or switches to read-only mode via Schreibschutz. NetWork_END_LOCK
' releases the lock, and TimerNet polls for a foreign lock to vanish.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every listed tooltip switch follows f7_chkQuickInfo, except XMenu, whose item tooltips stay
    ''' off whatever the setting is.
    ''' </summary>
    Private Sub Set_QuickInfo()
        ToolTippN.Active = ASet.f7_chkQuickInfo : DMenu.ShowItemToolTips = ASet.f7_chkQuickInfo : Symbol.ShowItemToolTips = ASet.f7_chkQuickInfo : Kurz.ShowItemToolTips = ASet.f7_chkQuickInfo : BMenu.ShowItemToolTips = ASet.f7_chkQuickInfo : XMenu.ShowItemToolTips = False
        SymbolBlatt.ShowItemToolTips = ASet.f7_chkQuickInfo : Status1.ShowItemToolTips = ASet.f7_chkQuickInfo : TreeView1.ShowNodeToolTips = ASet.f7_chkQuickInfo : ListGrpAll.ShowItemToolTips = ASet.f7_chkQuickInfo : ToolV.ShowItemToolTips = ASet.f7_chkQuickInfo : ToolPrint.ShowItemToolTips = ASet.f7_chkQuickInfo
    End Sub

    ''' <summary>
    ''' When the optional flag is True and no birthday is found, no message appears, so a silent
    ''' check is possible at startup.
    ''' </summary>
    Private Sub Birthday_ShowTime(Optional StartNORMETO As Boolean = False)
        If DataSumme < 1 Then Exit Sub
        ' A False result means Birthday_GetTime hit a runtime error and has already emptied GEB,
        ' so the message asks the user to check the birthdate format of the records.
        If Not Birthday_GetTime() Then Msg_Show(Me, 1, 3, 1, "Die Geburtstage konnten nicht korrekt überprüft werden. Überprüfen Sie bitte das Format des Geburtsdatums aller Datensätze!", "") : Exit Sub
        If iGEB < 1 Then
            If StartNORMETO = False Then
                ' Records flagged "Y" in GebChkOFF are skipped by Birthday_GetTime; their count
                ' only decides whether the message adds a note that excluded birthdays are not
                ' shown.
                Dim i As Integer, anzahl As Integer
                ' Zählen die ausgeschlossenen Datensätze
                For i = 1 To DataSumme : If DATA(i).GebChkOFF = "Y" Then anzahl += 1
                Next : If ASet.f7_chkGebOut = True Then
                    ' With f7_chkGebOut on, recently missed birthdays are also searched, so this
                    ' wording also says none were missed.
                    If anzahl = 0 Then
                        Msg_Show(Me, 1, 1, 1, "Sie haben keinen Geburtstag verpasst und in den nächsten " & ASet.f7_GebTage & " Tagen wird auch kein Geburtstag gefeiert.", "")
                    Else
                        Msg_Show(Me, 1, 1, 1, "Sie haben keinen Geburtstag verpasst und in den nächsten " & ASet.f7_GebTage & " Tagen wird auch kein Geburtstag gefeiert." & vbNewLine & vbNewLine & "Bitte bedenken Sie, dass Geburtstage, die Sie von der Überprüfung dauerhaft ausgeschlossen haben, hier nicht berücksichtigt werden.", "")
                    End If
                Else
                    If anzahl = 0 Then
                        Msg_Show(Me, 1, 1, 1, "In den nächsten " & ASet.f7_GebTage & " Tagen wird kein Geburtstag gefeiert.", "")
                    Else
                        Msg_Show(Me, 1, 1, 1, "In den nächsten " & ASet.f7_GebTage & " Tagen wird kein Geburtstag gefeiert." & vbNewLine & vbNewLine & "Bitte bedenken Sie, dass Geburtstage, die Sie von der Überprüfung dauerhaft ausgeschlossen haben, hier nicht berücksichtigt werden.", "")
                    End If
                End If
            End If
        Else
            If Me.WindowState = FormWindowState.Minimized Then Me.WindowState = FormWindowState.Normal
            ' ANT5 is reset before the dialog, so a value above 0 afterwards is the DATA index
            ' picked in Form5. Setting Form5 to Nothing drops the default instance, so the next
            ' call builds a fresh one.
            ANT5 = 0 : Me.Refresh() : Threading.Thread.Sleep(100) : Me.Cursor = Cursors.WaitCursor : Form5.ShowDialog() : Form5 = Nothing
            If ANT5 > 0 Then DataIndex = ANT5 : Tree_Select()
        End If
    End Sub

    ''' <summary>
    ''' Returns True on a normal pass. Each GEB entry holds BIS, the signed day distance (negative
    ''' means already past), and IND, the DATA index.
    ''' </summary>
    Private Function Birthday_GetTime() As Boolean
        On Error GoTo Birthday_ERR
        ' Today's date goes through dd.MM.yyyy text and is parsed back, which strips the time of
        ' day so DateDiff counts whole days.
        Dim DateBDay As Date, n = Format(Now, "dd.MM.yyyy"), f = "dd.MM.yyyy"
        Dim GebRes = Date.TryParseExact(n, f, Nothing, System.Globalization.DateTimeStyles.None, DateBDay)

        Dim bData, bDay, bToday, bZahl As String, BirthDay As Date, sDIFF As Long, i As Integer
        Birthday_GetTime = True : iGEB = 0 : ReDim GEB(iGEB)
        For i = 1 To DataSumme 'Anzahl der Datensätze prüfen
            ' Only 10-character birthdays are used (dd.MM.yyyy). Records whose GRA starts with
            ' "Papierkorb\", records with a TodesTag and records excluded through GebChkOFF are
            ' skipped.
            If DATA(i).Geburtstag.Length = 10 And Not DATA(i).GRA.StartsWith("Papierkorb\") And DATA(i).TodesTag = "" And DATA(i).GebChkOFF = "" Then 'Geburtstag muss immer 10 stellig sein (Art, Status geprüft AL 8.2.3.6)
                ' Only day, month and the trailing dot are kept. In a year without 29 February
                ' that date becomes 01.03., so the parse below cannot fail.
                bDay = Mid(DATA(i).Geburtstag, 1, 6) '6 stellig, da 29.02. mit 28.02. getauscht wird
                If bDay = "29.02." Then If Not Birthday_IsSchaltjahr(Format(Now, "yyyy")) Then bDay = "01.03."

                bToday = bDay & Format(Now, "yyyy") 'Geburtstag im aktuellen Jahr (heutige Geburtstage sollten daher eine 0 als Ergebnis haben)
                Dim GebZTag = Date.TryParseExact(bToday, f, Nothing, System.Globalization.DateTimeStyles.None, BirthDay)
                ' Example: today is 10 June. A birthday on 15 June gives 5 and one on 8 June gives
                ' -2.
                sDIFF = DateDiff("d", DateBDay, BirthDay) 'Differenz in Tagen errechnen

                If sDIFF >= 0 Then 'Wenn Tage in die Zukunft gerechnet werden
                    ' Birthdays from today up to f7_GebTage days ahead are listed with BIS = days
                    ' to go.
                    If sDIFF <= ASet.f7_GebTage Then 'Wenn Tage innerhalb der eingestellten Tage liegen
                        iGEB += 1 : ReDim Preserve GEB(iGEB)
                        GEB(iGEB).BEZ = DATA(i).BEZ : GEB(iGEB).TAG = DATA(i).Geburtstag : GEB(iGEB).BIS = sDIFF : GEB(iGEB).ART = DATA(i).ART : GEB(iGEB).HAP = DATA(i).Geburtstag : GEB(iGEB).TOD = DATA(i).TodesTag : GEB(iGEB).IND = i
                    End If

                    If ASet.f7_chkGebOut = True Then 'Vergleich Jahr
                        Dim TagJahr As Integer : If Birthday_IsSchaltjahr(DateAndTime.Year(Now)) = True Then TagJahr = 366 Else TagJahr = 365
                        ' A date at least TagJahr-5 days ahead may have fallen just before New
                        ' Year. Example: today is 2 January in a 365-day year, and the birthday is
                        ' 30 December. This year's date is 362 days ahead, which is at least 360,
                        ' so last year's 30 December is checked instead and gives -3.
                        If sDIFF >= TagJahr - 5 Then
                            bDay = Mid(DATA(i).Geburtstag, 1, 6)
                            If bDay = "29.02." Then If Birthday_IsSchaltjahr(Format(Now, "yyyy") - 1) = False Then bDay = "01.03."

                            ' bZahl is a string; the subtraction converts it to a number and back,
                            ' giving the previous year.
                            bZahl = Format(Now, "yyyy") : bZahl -= 1
                            bData = bDay & bZahl.ToString()
                            Dim GebDTag = Date.TryParseExact(bData, f, Nothing, System.Globalization.DateTimeStyles.None, BirthDay)
                            sDIFF = DateDiff("d", DateBDay, BirthDay)
                            If sDIFF < 0 Then
                                iGEB += 1 : ReDim Preserve GEB(iGEB)
                                GEB(iGEB).BEZ = DATA(i).BEZ : GEB(iGEB).TAG = DATA(i).Geburtstag : GEB(iGEB).BIS = sDIFF : GEB(iGEB).ART = DATA(i).ART : GEB(iGEB).HAP = DATA(i).Geburtstag : GEB(iGEB).TOD = DATA(i).TodesTag : GEB(iGEB).IND = i
                            End If
                        End If

                    End If

                Else  'Wenn Tage in die Vergangenheit gerechnet werden
                    If ASet.f7_chkGebOut = True Then
                        ' With look-back on, birthdays one to five days past are listed as missed,
                        ' with a negative BIS.
                        If sDIFF > -6 And sDIFF < 0 Then
                            iGEB += 1 : ReDim Preserve GEB(iGEB)
                            GEB(iGEB).BEZ = DATA(i).BEZ : GEB(iGEB).TAG = DATA(i).Geburtstag : GEB(iGEB).BIS = sDIFF : GEB(iGEB).ART = DATA(i).ART : GEB(iGEB).HAP = DATA(i).Geburtstag : GEB(iGEB).TOD = DATA(i).TodesTag : GEB(iGEB).IND = i
                        Else
                            ' Any older date in this year is tried in next year, so a window can
                            ' cross New Year. Example: today is 28 December and the birthday is 3
                            ' January. This year's date gives -359 and next year's gives 6, so it
                            ' is listed if f7_GebTage is at least 6.
                            bDay = Mid(DATA(i).Geburtstag, 1, 6)
                            If bDay = "29.02." Then If Birthday_IsSchaltjahr(Format(Now, "yyyy") + 1) = False Then bDay = "01.03."

                            bZahl = Format(Now, "yyyy") : bZahl += 1
                            bData = bDay & bZahl.ToString()
                            Dim GebDTag = Date.TryParseExact(bData, f, Nothing, System.Globalization.DateTimeStyles.None, BirthDay)
                            sDIFF = DateDiff("d", DateBDay, BirthDay)
                            If sDIFF >= 0 Then
                                If sDIFF <= ASet.f7_GebTage Then
                                    iGEB += 1 : ReDim Preserve GEB(iGEB)
                                    GEB(iGEB).BEZ = DATA(i).BEZ : GEB(iGEB).TAG = DATA(i).Geburtstag : GEB(iGEB).BIS = sDIFF : GEB(iGEB).ART = DATA(i).ART : GEB(iGEB).HAP = DATA(i).Geburtstag : GEB(iGEB).TOD = DATA(i).TodesTag : GEB(iGEB).IND = i
                                End If
                            End If
                        End If

                    Else
                        ' Same next-year check without look-back, so every past date this year is
                        ' tried against next year.
                        bDay = Mid(DATA(i).Geburtstag, 1, 6)
                        If bDay = "29.02." Then If Birthday_IsSchaltjahr(Format(Now, "yyyy") + 1) = False Then bDay = "01.03."

                        bZahl = Format(Now, "yyyy") : bZahl += 1
                        bData = bDay & bZahl.ToString()
                        Dim GebDTag = Date.TryParseExact(bData, f, Nothing, System.Globalization.DateTimeStyles.None, BirthDay)
                        sDIFF = DateDiff("d", DateBDay, BirthDay)
                        If sDIFF >= 0 Then
                            If sDIFF <= ASet.f7_GebTage Then
                                iGEB += 1 : ReDim Preserve GEB(iGEB)
                                GEB(iGEB).BEZ = DATA(i).BEZ : GEB(iGEB).TAG = DATA(i).Geburtstag : GEB(iGEB).BIS = sDIFF : GEB(iGEB).ART = DATA(i).ART : GEB(iGEB).HAP = DATA(i).Geburtstag : GEB(iGEB).TOD = DATA(i).TodesTag : GEB(iGEB).IND = i
                            End If
                        End If

                    End If

                End If
            End If
        Next
        If iGEB > 0 Then Birthday_SortbyTime()
' The label is also reached on a normal pass. There Err.Number is 0 and the True set at the start
' stands; after an error GEB is emptied and False is returned.
Birthday_ERR: If Err.Number > 0 Then iGEB = 0 : ReDim GEB(iGEB) : Return False
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Uses the Gregorian leap rule, and years below 100 count as 2000 onward. Callers pass year
    ''' text such as Format(Now, "yyyy"), which converts implicitly to the Integer parameter.
    ''' </summary>
    Function Birthday_IsSchaltjahr(ByVal Jahr As Integer) As Boolean
        If Jahr < 100 Then Jahr += 2000
        If Jahr Mod 4 = 0 And (Jahr Mod 100 <> 0 Or Jahr Mod 400 = 0) Then Return True Else Return False
    End Function

    ''' <summary>
    ''' A shell sort by BIS in ascending order, so missed birthdays (negative) come first. The gap
    ''' starts at half the upper bound and halves each round, with CInt rounding half to even.
    ''' Example: upper bound 5 gives gaps 2, 1, then 0, which ends the loop. The sI &gt; 0 guard
    ''' never moves slot 0.
    ''' </summary>
    Private Sub Birthday_SortbyTime()
        Dim bB As Integer, sL As Integer, sM As Integer, sI As Integer, Swap As DDGG
        'Sortieren nach Tagen bis zum Geburtstag
        bB = UBound(GEB)
        sL = CInt(bB / 2)
        While sL > 0
            For sM = 0 To bB - sL
                sI = sM
                While sI > 0 And GEB(sI).BIS > GEB(sI + sL).BIS
                    Swap = GEB(sI) : GEB(sI) = GEB(sI + sL) : GEB(sI + sL) = Swap
                    If sI > sL Then sI -= sL Else sI = 0
                End While
            Next
            sL = CInt(sL / 2)
        End While
    End Sub

    ''' <summary>
    ''' An existing lock unreadable by this user, or owned by someone else, turns on read-only mode
    ''' and NetWork_Info. A lock owned by this user is rewritten. Without a lock, one is created
    ''' unless SchreibschutzForm6 asks for read-only mode. Any error ends in read-only mode.
    ''' </summary>
    Private Sub NetWork_START_LOCK()
        On Error Resume Next : NetWork_Info = False
        Dim DESK As String = My.User.Name, USER As String = Environment.UserName, Zeit As String = Format(Now, "dd.MM.yyyy HH:mm:ss")
        If File.Exists(DataFolder & NetWorkFile) = True Then 'wenn LOCK existiert 
            If NetWork_Access() = "" Then
                Schreibschutz = True : NetWork_Info = True
            Else ' > LOCK von diesem Benutzer gesetzt
                If File.Exists(DataFolder & NetWorkFile) = True Then File.Delete(DataFolder & NetWorkFile)
                ' The file stays open under NetWork_Free with LockWrite until NetWork_END_LOCK
                ' closes it, so the lock is held for the whole session. Each field is written as
                ' an Integer length followed by its characters, which is the layout NetWork_Access
                ' reads back.
                NetWork_Free = FreeFile() : FileOpen(NetWork_Free, DataFolder & NetWorkFile, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
                FilePut(NetWork_Free, DESK.Length) : FilePut(NetWork_Free, DESK, , False) : FilePut(NetWork_Free, USER.Length) : FilePut(NetWork_Free, USER, , False) : FilePut(NetWork_Free, Zeit.Length) : FilePut(NetWork_Free, Zeit, , False) : NetWork_Desk = DESK
            End If
        Else
            If SchreibschutzForm6 = False Then
                NetWork_Free = FreeFile() : FileOpen(NetWork_Free, DataFolder & NetWorkFile, OpenMode.Binary, OpenAccess.Write, OpenShare.LockWrite)
                FilePut(NetWork_Free, DESK.Length) : FilePut(NetWork_Free, DESK, , False) : FilePut(NetWork_Free, USER.Length) : FilePut(NetWork_Free, USER, , False) : FilePut(NetWork_Free, Zeit.Length) : FilePut(NetWork_Free, Zeit, , False) : NetWork_Desk = DESK
            End If
            Schreibschutz = SchreibschutzForm6 : NetWork_Info = False
        End If
        If Err.Number > 0 Then Schreibschutz = True : NetWork_Info = False
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' A read-only session never wrote the lock, so it must not delete one. The file is only closed
    ''' and deleted when the recorded name is this user's.
    ''' </summary>
    Private Sub NetWork_END_LOCK()
        On Error Resume Next
        If Schreibschutz = True Then Exit Sub ' dann hat er ja keinen LOCK gesetzt
        If File.Exists(DataFolder & NetWorkFile) = True Then 'wenn LOCK existiert 
            If NetWork_Desk = My.User.Name Then 'wenn LOCK von diesem Benutzer gesetzt
                FileClose(NetWork_Free) : If File.Exists(DataFolder & NetWorkFile) = True Then File.Delete(DataFolder & NetWorkFile) ' dann auch wieder löschen
            End If
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Returns this user's name when the lock is its own, otherwise an empty string. For a foreign
    ''' lock it also stores the owner's user and time fields for display. A read error also yields
    ''' an empty string, which the caller treats as a foreign lock. The local NetWork_Free shadows
    ''' the field, so the held lock handle is not overwritten.
    ''' </summary>
    Private Function NetWork_Access() As String
        On Error Resume Next : NetWork_Access = "" : NetWork_User = "" : NetWork_Time = ""
        Dim DESK, USER, ZEIT As String : Dim AL As Integer, NetWork_Free As Integer : NetWork_Free = FreeFile() : FileOpen(NetWork_Free, DataFolder & NetWorkFile, OpenMode.Binary, OpenAccess.Read, OpenShare.LockRead)
        FileGet(NetWork_Free, AL) : DESK = InputString(NetWork_Free, AL) : FileGet(NetWork_Free, AL) : USER = InputString(NetWork_Free, AL) : FileGet(NetWork_Free, AL) : ZEIT = InputString(NetWork_Free, AL) : FileClose(NetWork_Free)
        If Err.Number = 0 Then
            If DESK = My.User.Name Then
                NetWork_Access = DESK : NetWork_Desk = DESK
            Else
                NetWork_Access = "" : NetWork_Desk = DESK : NetWork_User = USER : NetWork_Time = ZEIT
            End If
        Else
            NetWork_Access = "" : NetWork_Desk = ""
        End If
        On Error GoTo 0
    End Function

    Private Sub TimerNet_Tick(sender As System.Object, e As System.EventArgs) Handles TimerNet.Tick
        ' Polling stops at the first tick after a foreign lock disappears, even if the user then
        ' declines, so the question is asked only once.
        If Schreibschutz = True And File.Exists(DataFolder & NetWorkFile) = False Then
            TimerNet.Enabled = False
            If ASet.f7_chkNetInfo = False Then
                If Me.WindowState = FormWindowState.Minimized Then NotifyIcon1_SetFull() : Me.Validate()
                If Msg_Show(Me, 3, 2, 3, "Die Datenbank " & Anf & DataFolder & Anf & " wurde zur Bearbeitung freigegeben. Möchten Sie versuchen Adress Little mit der aktuellen Datenbank ohne Schreibschutz zu starten?", "") = NEIN Then Exit Sub
                ' Neustart is set before Close, so the restart starts without read-only mode
                ' because the lock is now free.
                NetWork_END_LOCK() : Neustart = True : Me.Close()
            End If
        End If
    End Sub

    Public Sub DataBase_Backup_Form99()
        DataBase_Backup(False, True)
    End Sub

    Public Sub Tree_SelectbyKEY_Form99(ByVal iKey As String, ByVal TData As String, ByVal TFeld As String)
        On Error GoTo Key_ERR
        If TAnz < 1 Or DataSumme < 1 Then Exit Sub

        ' The key is reduced to a node path, and a path that is not in the tree ends the call
        ' without changing the selection.
        Dim iLETZT As String = Tree_NoBez(iKey, False)
        If Not Tree_ExistNode(iLETZT) Then Exit Sub
        Dim nSelect As TreeNode = GetNode(iLETZT)
        ' If the node lookup still returns Nothing, the root node is selected and expanded
        ' instead.
        If nSelect Is Nothing Then
            TreeView1.SelectedNode = TreeView1.Nodes(0)
            TreeView1.SelectedNode.EnsureVisible()
            TreeView1.SelectedNode.Expand()
            Exit Sub
        Else
            TreeView1.SelectedNode = nSelect
            TreeView1.SelectedNode.EnsureVisible()
            TreeView1.SelectedNode.Expand()
            ' An empty TData reloads the list for the current DataIndex; otherwise the given field
            ' search is marked and the form takes focus.
            If TData = "" Then ListFile_Load(DataIndex, True) Else MarkSearch_Form99(TData, TFeld) : Me.Focus()
        End If
' A runtime error jumps here and only resets error handling, so a failed selection is silent.
Key_ERR:
        On Error GoTo 0
    End Sub

End Class
