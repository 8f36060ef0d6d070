' Carries out record-level actions for the main form on the shared 1-based DATA array: deleting
' records permanently or by regrouping them into "Papierkorb", moving them through the Form19
' dialog, saving, opening detail dialogs, opening linked folders and external address, Plus Code
' or phone lookups, and clearing filters. ListGrpAll item Tags hold DATA indexes, and
' multi-selection in that list widens delete and move to every selected item. Changing actions
' pick the tree path to reselect before they touch DATA, because Tree_Load rebuilds the tree.
' After the change they call Tree_Load, reselect a node, set DataSave, and refresh with Menu_Set
' and Status_Set.
Imports System.IO
Imports System.Security.Cryptography

Imports Microsoft.VisualBasic.FileIO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Nachtrag V6.2.0

    Private Sub Intern_Delete(Optional ByVal DeleteDirect As Boolean = False)
        ' With Resume Next, a failing statement (for example a missing SelectedNode) is skipped
        ' and the delete goes on with the next step.
        On Error Resume Next
        If Schreibschutz = True Then Exit Sub
        ' Records are 1-based, so an index or count of zero means there is no current record to
        ' delete.
        If DataSumme <= 0 Or DataIndex <= 0 Then Exit Sub

        ' Only permanent deletion (trash disabled in settings, or DeleteDirect) asks for
        ' confirmation. Moving to the trash group proceeds without a prompt.
        If ASet.f7_chkTrashNO = True Or DeleteDirect = True Then
            If ListGrpAll.SelectedItems.Count < 2 Then
                If MSG_SHOW(Me, 3, 3, 4, "Möchten Sie den Datensatz " & ANF & DATA(DataIndex).BEZ & ANF & " engültig löschen?") = NEIN Then Exit Sub
            Else
                If MSG_SHOW(Me, 3, 3, 4, "Möchten Sie alle markierten Datensätze endgültig löschen?") = NEIN Then Exit Sub
            End If
        End If

        ' The index and group path are captured before Tree_Load can change DataIndex. GruAlt is
        ' the fallback node when no sibling is found.
        Dim DI As Integer = DataIndex
        Dim GruAlt As String = AddBackS(DATA(DataIndex).GRA)
        If 1 = 1 Then
            If ListGrpAll.SelectedItems.Count < 2 Then
                Status_SetInfo("Datensatz löschen ...")
            Else
                Status_SetInfo("Markierte Datensätze löschen ...")
            End If
            Cursor = Cursors.WaitCursor

            'Next Node
            Dim NextS As String = ""
            Dim i As Integer
            ' The previous sibling is preferred and the next sibling is tried second. The path is
            ' GRA plus BEZ with a trailing backslash, the same form GetNode receives later. Only
            ' tags below 10000 are read as DATA indexes; any other tag leaves NextS empty.
            If Not TreeView1.SelectedNode.PrevNode Is Nothing Then
                i = CInt(TreeView1.SelectedNode.PrevNode.Tag)
                If i < 10000 Then
                    NextS = DATA(i).GRA & AddBackS(DATA(i).BEZ)
                End If
            End If
            If NextS = "" Then
                If Not TreeView1.SelectedNode.NextNode Is Nothing Then
                    i = CInt(TreeView1.SelectedNode.NextNode.Tag)
                    If i < 10000 Then
                        NextS = DATA(i).GRA & AddBackS(DATA(i).BEZ)
                    End If
                End If
            End If

            'Hinweis wenn Ordner verlinkt ist
            If DATA(DI).DatOrdner <> "" And ListGrpAll.SelectedItems.Count = 1 Then
                ' The prompt appears only for a single record whose folder exists. JA opens the
                ' folder and continues, NEIN restores the cursor and aborts, and any other answer
                ' continues without opening the folder.
                If Directory.Exists(DATA(DI).DatOrdner) Then
                    Dim Z As Integer
                    Z = MSG_SHOW(Me, 3, 2, 3, "Der zu löschende Datensatz enthält Angaben zum Ordner " & vbCrLf & ANF & DATA(DI).DatOrdner & ANF & vbCrLf & vbCrLf & "Ihr angegebener Ordner des Datensatzes wird in keinster Weise von Adress Little beeinflusst!" & vbCrLf & "Möchten Sie den Datensatz in den Papierkorb verschieben und den verlinkten Ordner jetzt einsehen?")
                    If Z = JA Then
                        OpenDocument(DATA(DI).DatOrdner)
                    End If
                    If Z = NEIN Then
                        Cursor = Cursors.Default
                        Exit Sub
                    End If
                End If
            End If

            If ASet.f7_chkTrashNO = True Or DeleteDirect = True Then
                'Nachtrag V4.6.1
                Dim ZA As Integer = 0
                ' DDX starts with only slot 0, which stays unused, so kept records land at 1..ZA
                ' in the same 1-based layout as DATA.
                Dim DDX(ZA) As DDXX

                Dim iLnkC As Integer                            'Prüfung ob einer der zu löschenden Datensätze Links enthält (5.5.4)
                Dim CC As Integer                               'Merker um die einzelnen Datensätze auszuwerten
                Dim DS As Integer = DataSumme
                ' All marks are cleared first, so flags left from earlier operations cannot delete
                ' extra records.
                For CC = 1 To DS
                    DATA(CC).MARK = False
                Next

                ' In multi-selection the loop below overwrites the mark of every listed record.
                ' The current record therefore stays marked only if it is selected or is not in
                ' the list.
                DATA(DataIndex).MARK = True                         'Die aktuell geladene muss auf alle Fälle gespeichert werden (true=gelöscht)

ALLES:
                '#######################################################
                'Markierte Datensätze löschen
                '#######################################################
                If ListGrpAll.SelectedItems.Count > 1 Then
                    'Markieren der ausgewählten
                    Dim L As Integer = ListGrpAll.Items.Count - 1
                    For CC = 0 To L
                        ' Each item's Tag is its DATA index, and the selection state decides that
                        ' record's mark.
                        Dim IIX As Integer = CInt(ListGrpAll.Items(CC).Tag)
                        If ListGrpAll.Items(CC).Selected = True Then
                            DATA(IIX).MARK = True
                        Else
                            DATA(IIX).MARK = False
                        End If
                    Next
                End If
                '#######################################################
                Dim S As Integer = DataSumme
                ' A single pass splits the records. Example: DataSumme 5 with records 2 and 4
                ' marked gives DDX(1..3) = records 1, 3 and 5, and ZA = 3. For deleted records,
                ' favourites and Safe links are cleared by name.
                For CC = 1 To S
                    If DATA(CC).MARK = True Then
                        '### Löschen #####################
                        'Favroiten Check
                        If DATA(CC).iLNK > 0 Then iLnkC += 1                'Prüfung ob einer der zu löschenden Datensätze Links enthält (5.5.4)
                        Fav_Trash(DATA(CC).BEZ)
                        'Link in Safe Check Nachtrag V5.5.4
                        Dim ss As Integer = sAnz
                        Dim sc As Integer
                        For sc = 1 To ss
                            ' Safe entries refer to records by BEZ text, so a name match is what
                            ' clears the reference to the deleted record.
                            If Safe(sc).sLnk = DATA(CC).BEZ Then
                                Safe(sc).sLnk = ""
                            End If
                        Next
                        '#################
                    Else
                        '### Behalten ####################
                        ZA += 1
                        ReDim Preserve DDX(ZA)
                        DDX(ZA) = DATA(CC)
                        '#################
                    End If
                    ' Every mark is reset, so no flag survives into the next operation.
                    DATA(CC).MARK = False
                Next


                ' DATA is replaced only when some records were kept and some removed; when every
                ' record was marked, ZA is 0 and DATA keeps its contents. DataIndex goes back to 1
                ' because the old indexes have shifted.
                If ZA < DataSumme And ZA > 0 And ZA <> DataSumme Then
                    DataIndex = 1
                    DataSumme = ZA
                    ReDim DATA(DataSumme)
                    DATA = DDX
                    DDX = Nothing
                    If iLnkC > 0 Then
                        Database_CheckLnk()
                    End If
                End If
            Else
                '#################################################################################################################################
                'Nachtrag V6.3.5 neuer Papierkorb
                Dim II As Integer
                ' In trash mode nothing is removed. The record is regrouped under "Papierkorb\",
                ' stamped with a 14-digit yyyyMMddHHmmss time, and its ART is set to the fixed
                ' value 47.
                If ListGrpAll.SelectedItems.Count < 2 Then
                    'Datensatzgruppenänderung
                    DATA(DataIndex).GRA = "Papierkorb\"
                    DATA(DataIndex).GRP = "Papierkorb"
                    DATA(DataIndex).DAT = Format(Now, "yyyyMMddHHmmss")
                    'Symbol setzen
                    'Nachtrag V6.4.0
                    DATA(DataIndex).ART = 47
                Else
                    'Markieren der ausgewählten
                    Dim L As Integer = ListGrpAll.Items.Count - 1
                    For II = 0 To L
                        If ListGrpAll.Items(II).Selected = True Then
                            Dim IIX As Integer = CInt(ListGrpAll.Items(II).Tag)
                            'Datensatzgruppenänderung
                            DATA(IIX).GRA = "Papierkorb\"
                            DATA(IIX).GRP = "Papierkorb"
                            DATA(IIX).DAT = Format(Now, "yyyyMMddHHmmss")
                            'Symbol setzen
                            'Nachtrag V6.4.0
                            DATA(IIX).ART = 47
                        End If
                    Next
                End If

                'Link zu Safe Muss immer geprüft weden
                Fav_Trash(DATA(DataIndex).BEZ)

                'Link in Safe Check Nachtrag V6.3.5
                Dim ss As Integer = sAnz
                Dim sc As Integer
                ' In trash mode, favourites and Safe links are cleared only for the current
                ' record's BEZ, even when several records were selected.
                For sc = 1 To ss
                    If Safe(sc).sLnk = DATA(DataIndex).BEZ Then
                        Safe(sc).sLnk = ""
                    End If
                Next
                '#################################################################################################################################
            End If
            GrpEdit = True

            ' Tree_Load rebuilds the nodes from the changed DATA, which is why NextS had to be
            ' read from the old tree beforehand.
            Tree_Load()

            If NextS = "" Then
                ' With no sibling path, the old group is reselected if it survived the reload;
                ' otherwise Tree_Select chooses the node.
                If Tree_ExistNode(GruAlt) = True Then
                    NextS = GruAlt
                End If
            End If

            If NextS <> "" Then
                TreeView1.SelectedNode = GetNode(NextS)
            Else
                Tree_Select()
            End If
            DataSave = True
            Menu_Set()
            Status_Set()
            ' The calendar list is reloaded only when the f8_CalGeb setting is on.
            If ASet.f8_CalGeb = True Then
                ListCal_Load()
            End If
            Cursor = Cursors.Default
        End If
        On Error GoTo 0
    End Sub


    Private Sub Intern_Rename()
        ' Intern_Edit reads DataTag to decide which edit it performs, so the tag must be set
        ' before the call.
        DataTag = "Rename"
        Intern_Edit("")
    End Sub

    Private Sub Intern_Move()
        On Error Resume Next
        If Schreibschutz = True Then Exit Sub
        ' Unlike Intern_Delete, this guard does not check DataSumme.
        If DataIndex <= 0 Then Exit Sub

        'Next Node
        Dim NextS As String = ""
        ' The neighbouring path is chosen the same way as in Intern_Delete, and for the same
        ' reason: Tree_Load runs later.
        If Not TreeView1.SelectedNode.PrevNode Is Nothing Then
            Dim i As Integer = CInt(TreeView1.SelectedNode.PrevNode.Tag)
            If i < 10000 Then
                NextS = DATA(i).GRA & AddBackS(DATA(i).BEZ)
            End If
        End If
        If NextS = "" Then
            If Not TreeView1.SelectedNode.NextNode Is Nothing Then
                Dim j As Integer = CInt(TreeView1.SelectedNode.NextNode.Tag)
                If j < 10000 Then
                    NextS = DATA(j).GRA & AddBackS(DATA(j).BEZ)
                End If
            End If
        End If

        ' The dialog talks through shared Form19 fields. The current group path and name and the
        ' multi-selection flag go in; Form19Ant, Form19GRA and Form19GRP come back.
        Form19GRA = AddBackS(DATA(DataIndex).GRA)
        Form19GRP = AddBackS(DATA(DataIndex).GRP)
        If ListGrpAll.SelectedItems.Count < 2 Then
            Form19All = False
        Else
            Form19All = True
        End If
        Form19View = False
        Form19.ShowDialog()
        ' Setting the default instance to Nothing means the next use creates a fresh dialog.
        Form19 = Nothing

        If Form19Ant = True Then
            ' A target under "Papierkorb\" is reported as a deletion, because moving there is how
            ' trash deletion works.
            If Form19GRA.StartsWith("Papierkorb\") Then
                If ListGrpAll.SelectedItems.Count < 2 Then
                    Status_SetInfo("Datensatz löschen ...")
                Else
                    Status_SetInfo("Markierte Datensätze löschen ...")
                End If
            Else
                If ListGrpAll.SelectedItems.Count < 2 Then
                    Status_SetInfo("Datensatz verschieben ...")
                Else
                    Status_SetInfo("Markierte Datensätze verschieben ...")
                End If
            End If
            Cursor = Cursors.WaitCursor
            TreeWorks = True

            If ListGrpAll.SelectedItems.Count < 2 Then
                'Datensatzgruppenänderung
                DATA(DataIndex).GRA = Form19GRA
                DATA(DataIndex).GRP = Form19GRP
                DATA(DataIndex).DAT = Format(Now, "yyyyMMddHHmmss")
                'Symbol setzen
                DATA(DataIndex).ART = GetDataSymbol(DATA, DataIndex)
            Else
                'Markieren der ausgewählten
                Dim CC As Integer
                Dim L As Integer = ListGrpAll.Items.Count - 1
                For CC = 0 To L
                    If ListGrpAll.Items(CC).Selected = True Then
                        Dim IIX As Integer = CInt(ListGrpAll.Items(CC).Tag)
                        'Datensatzgruppenänderung
                        DATA(IIX).GRA = Form19GRA
                        DATA(IIX).GRP = Form19GRP
                        DATA(IIX).DAT = Format(Now, "yyyyMMddHHmmss")
                        'Symbol setzen
                        DATA(IIX).ART = GetDataSymbol(DATA, IIX)
                    End If
                Next
            End If

            Tree_Load()
            TreeWorks = False
            GrpEdit = True

            ' When every list item was moved, the selection follows the records into the target
            ' group, which is then expanded.
            If ListGrpAll.Items.Count = ListGrpAll.SelectedItems.Count Then
                NextS = Form19GRA
            End If

            If NextS <> "" Then
                TreeView1.SelectedNode = GetNode(NextS)
                TreeView1.SelectedNode.Expand()
            Else
                Tree_Select()
            End If
            DataSave = True
            Menu_Set()
            Status_Set()
            Cursor = Cursors.Default
        End If
        On Error GoTo 0
    End Sub

    Private Sub Intern_OpenDB()
        On Error Resume Next
        Form14.ShowDialog()
        Form14 = Nothing
        If Form14OK = True Then
            ' The program file is looked for in the folder chosen in Form14. The database is
            ' written before the launch, and this form closes only when the file exists; otherwise
            ' nothing happens.
            Dim ff As String = AddBackS(Form14Exe) & "adrlon.exe"
            If File.Exists(ff) Then
                DataBase_Write6400()
                OpenDocument(ff)
                OpenDB_Info = True           'Nachtrag V6.4.7
                Me.Close()
            End If
        End If
        On Error GoTo 0
    End Sub

    Private Sub Intern_Save()
        If Schreibschutz = True Then Exit Sub
        Status_SetInfo("Datenbank wird gespeichert ...")
        Status_PanelInfo("Datenbank speichern ...")
        System.Threading.Thread.Sleep(100)
        DataSave = True
        DataBase_Write6400()
        ' The sound is played in the background, so the save does not wait for it.
        If ASet.f7_chkWav = True Then
            My.Computer.Audio.Play(My.Resources.wav_popup, AudioPlayMode.Background)
        End If
        '############################################################
        'Nachtrag V6.4.0 automatisches Backup
        DataBase_Backup(False, False)
        '############################################################
        Status_Set()
        Status_PanelInfo_Off()
        Form1_WindowTitle(WindowsTitleNormal)
    End Sub

    Private Sub Intern_Details_Base()
        Cursor = Cursors.WaitCursor
        ' Both flags True open Form21 in database view. Intern_Details_File sets both to False for
        ' the record view.
        Form21View = True
        Form21Data = True
        ANT21 = False
        Form21.ShowDialog()
        Form21 = Nothing

    End Sub

    Private Sub Intern_Details_File()
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        'TAG wurde extern bereits gesetzt
        If DataSumme <= 0 Or DataIndex <= 0 Or DataIndex > DataSumme Then Exit Sub
        Cursor = Cursors.WaitCursor
        Form21View = False
        Form21Data = False
        ANT21 = False

        Form21.ShowDialog()
        Form21 = Nothing

        ' DataTag is saved because the dialog may overwrite it, and Intern_Edit needs the original
        ' tag.
        Dim TAGX As String = DataTag        'Merken was aufgerufen wurde

        ' When DataTXX is positive, the dialog chose another record: it becomes current and the UI
        ' is refreshed, and the editor opens only for ANT21. Otherwise the editor opens on the
        ' current record.
        If ANT21 = True Or ANT21I = True Then
            If DataTXX > 0 Then
                DataIndex = DataTXX
                ListFileLoad_MerkIndex = 0
                Tree_Select()
                Menu_Set()
                Status_Set()
                ' The refresh and short pause let the newly selected record appear before the
                ' editor opens.
                Me.Refresh()
                System.Threading.Thread.Sleep(100)
                If ANT21 = True Then
                    DataTag = TAGX
                    Intern_Edit()
                End If
            Else
                DataTag = TAGX
                Intern_Edit()
            End If
        End If
        ' Both result flags are cleared so the next call starts without a stale answer.
        ANT21 = False
        ANT21I = False
    End Sub

    Private Sub Intern_Ordner()
        If DataSumme <= 0 Or DataIndex <= 0 Then Exit Sub
        If DATA(DataIndex).DatOrdner <> "" Then
            Dim s As String = DATA(DataIndex).DatOrdner
            If DataPortable Then
                ' The "Portable:\" prefix is replaced case-sensitively in every occurrence.
                ' Example: "Portable:\Docs" with DataPortableLnk "E:\" becomes "E:\Docs".
                s = Replace(s, "Portable:\", DataPortableLnk, 1, -1, CompareMethod.Binary)
            End If
            If Directory.Exists(s) Then
                OpenDocument(s)
            Else
                MSG_SHOW(Me, 1, 1, 1, "Der Ordner " & ANF & s & ANF & " existiert nicht!")
            End If
        End If
    End Sub

    Private Sub Intern_Google()
        On Error Resume Next
        If ASet.f7_Extern1 = "" Then Exit Sub
        If DataSumme <= 0 Or DataIndex <= 0 Then Exit Sub

        If DATA(DataIndex).Wohnort <> "" Then
            ' Street, postcode field and city are joined with spaces and substituted for
            ' "#Extern1#" in the user's template. Nothing happens when the city is empty.
            Dim Adr As String = DATA(DataIndex).StrasseNr & " " & DATA(DataIndex).PLZ_Wohnort & " " & DATA(DataIndex).Wohnort
            OpenDocument(Replace(ASet.f7_Extern1, "#Extern1#", Adr))
        End If
        On Error GoTo 0
    End Sub
    Private Sub Intern_GooglePlusCode()
        On Error Resume Next
        If DataSumme <= 0 Or DataIndex <= 0 Then Exit Sub

        If DATA(DataIndex).PlusCode <> "" Then
            Dim Adr As String = DATA(DataIndex).PlusCode
            ' The stored Plus Code is appended as it stands to the fixed URL prefix.
            OpenDocument(Url_GooglePlusCode & Adr)
        End If
        On Error GoTo 0
    End Sub
    Private Sub Intern_TelSearch()
        On Error Resume Next
        If ASet.f7_Extern2 = "" Then Exit Sub

        Dim Adr As String
        Select Case DataTag
#Region "Telefon"
            ' Tags pTANZ1..pTANZ10 and gTANZ1..gTANZ10 select a private or business phone entry.
            ' Removing the prefix leaves the index: "gTANZ3" gives 3, so gGTelefon(3) is used. Any
            ' other tag does nothing.
            Case "pTANZ1", "pTANZ2", "pTANZ3", "pTANZ4", "pTANZ5", "pTANZ6", "pTANZ7", "pTANZ8", "pTANZ9", "pTANZ10"
                If DATA(DataIndex).pTANZ <= 0 Then Exit Sub
                Dim i As Integer = CInt(Replace(DataTag, "pTANZ", ""))
                Adr = Intern_TelFormat(DATA(DataIndex).pPTelefon(i).Whois)
                OpenDocument(Replace(ASet.f7_Extern2, "#Extern2#", Adr))
#End Region
#Region "Geschäftlich"
            Case "gTANZ1", "gTANZ2", "gTANZ3", "gTANZ4", "gTANZ5", "gTANZ6", "gTANZ7", "gTANZ8", "gTANZ9", "gTANZ10"
                If DATA(DataIndex).gTANZ <= 0 Then Exit Sub
                Dim i As Integer = CInt(Replace(DataTag, "gTANZ", ""))
                Adr = Intern_TelFormat(DATA(DataIndex).gGTelefon(i).Whois)
                OpenDocument(Replace(ASet.f7_Extern2, "#Extern2#", Adr))
#End Region
        End Select


        On Error GoTo 0
    End Sub


    Private Sub Intern_FilterNo()
        ' The filter is reset only when it is not already disabled. All ten filter slots are
        ' emptied before Filter_Set applies the empty filter, and the colour is updated last.
        If ToolV_CoFilter.Text <> "Deaktiviert" Then
            CoFilterNoChange = True                                     'Damit der Index von 0 auf -1 geändert werden kann
            ASet.f1_Filter01 = ""
            ASet.f1_Filter02 = ""
            ASet.f1_Filter03 = ""
            ASet.f1_Filter04 = ""
            ASet.f1_Filter05 = ""
            ASet.f1_Filter06 = ""
            ASet.f1_Filter07 = ""
            ASet.f1_Filter08 = ""
            ASet.f1_Filter09 = ""
            ASet.f1_Filter00 = ""
            Filter_Set()
            ToolV_CoFilter.Text = "Deaktiviert"
            ToolV_CoFilter.ForeColor = ASet.f7_Color1
            ToolV_FilterDel.Visible = False
            CoFilterNoChange = False
            CoFilter_Color()
        End If
    End Sub

    ''' <summary>
    ''' Characters that would disturb a number search are removed, and "+49" is removed wherever it
    ''' appears. Example: "+49 (0)30 / 123-45" becomes "03012345".
    ''' </summary>
    Private Function Intern_TelFormat(ByVal TeleRuf As String) As String
        Dim a As String = TeleRuf
        a = Replace(a, " ", "")
        a = Replace(a, "{", "")                 'Gelöschte Tel-Nummer
        a = Replace(a, "}", "")
        a = Replace(a, "[", "")
        a = Replace(a, "]", "")
        a = Replace(a, "\", "")
        a = Replace(a, "/", "")
        a = Replace(a, "(", "")
        a = Replace(a, ")", "")
        a = Replace(a, "-", "")
        a = Replace(a, "+49", "")
        Return (a)
    End Function

End Class
