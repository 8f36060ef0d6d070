' Loads the records of one group into the ListGrpAll list view, shown in the configured view,
' filtered by the text in ToolV_CoFilter and sorted by the chosen column. A first pass over
' Grund.DATA copies each matching record into the working array ZAH and puts a sort key for it at
' the same index in SOR (text) or SOI (integer). ZAH is then sorted by those keys, and a second
' pass turns each entry into a ListViewItem. After that the method adjusts the menus, column
' widths and selection. GrpRun blocks re-entry while a load runs, and GrpBreak stops both passes
' early; DoEvents inside the first pass lets it be set during the load. ListGrpAll_Text is called
' with False before loading and with True afterwards, and PosListGrp on each record receives its
' row number in the list.
Partial Public Class Form1
    Inherits Form

#Region "●▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬ Spezial-Funktionen ▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬▬●"

    ''' <summary>
    ''' Rebuilds the list for the group name StringGRA, where "*" selects every record; the work
    ''' arrays ZAH, SOR and SOI exist only for the length of the load and are released at its end.
    ''' </summary>
    Private Sub ListGrpAll_Load(ByVal StringGRA As String)

        ' Guard against re-entry: GrpRun is set for the whole load, and the DoEvents call inside
        ' the loop could otherwise start a second load on top of the running one.
        If GrpRun Then Exit Sub
        ' An empty group name loads nothing and leaves the list as it is.
        If StringGRA = "" Then Exit Sub
        Dim T0 = Now
        ' Any runtime error from here on is skipped and execution moves to the next statement, so
        ' a failing record or control call does not abort the load; it can leave values unset
        ' instead.
        On Error Resume Next
        '------------------------------------------------------------------------------------------
        Dim TestFilterON As Boolean
        Dim IndexA As Integer, PosB As Integer, MerkView As Integer, GrpFoldOn As Boolean
        ' Lop counts records since the progress bar was last redrawn, TIM counts records between
        ' DoEvents calls, and TestFilter alternates 0 and 1 to stripe the rows.
        Dim Lop As Integer, TIM As Integer, TestFilter As Integer
        Dim NotifyVisible As Boolean
        ' iBv to iMu become 1 once any listed row has a value in the matching column, and they
        ' later decide column widths and sort menu entries; iAb counts records whose postal-code
        ' field is not numeric.
        Dim iAb As Integer, iBv As Integer, iCw As Integer, iDx As Integer, iEy As Integer
        Dim iFz As Integer, iGo As Integer, iHp As Integer, iIq As Integer, iJr As Integer
        Dim iKs As Integer, iLt As Integer, iMu As Integer

        Lop = 0 : TIM = 0 : iAb = 0 : iBv = 0 : iCw = 0 : iDx = 0 : iEy = 0 : iFz = 0
        iGo = 0 : iHp = 0 : iIq = 0 : iJr = 0 : iKs = 0 : iLt = 0 : iMu = 0

        ' All loading happens only when the database holds records and no break is pending;
        ' otherwise only the closing steps below run.
        If Grund.DataSumme > 0 And GrpBreak = False Then
            '----------------------------------------------------------------------------------
            If PanelBLab.Text <> "Gruppenindex" Then
                PanelBLab.Text = "Gruppenindex"
                PanelBLab.BackColor = Color.CadetBlue
                PanelBPic.Image = My.Resources.Resources.panel_green
                ToolTippN.SetToolTip(PanelBLab, "Gruppenindex einrichten (Strg-O)...")
                PanelB.Refresh()
            End If
            ' MerkFotoSize is cleared first so the tile view below starts from the current
            ' icon-size setting.
            MerkFotoSize = 0
            ' DataIndex is cleared here, so the selection search at the end runs only if it has
            ' been set again before that point.
            Grund.DataIndex = 0
            GrpBreak = False
            ' Marks the load as running; it is cleared again only in the closing block, so every
            ' path through this method must reach that block.
            GrpRun = True
            ShowGroup = False
            GrpBezSort.Visible = False
            ' The list stays hidden and empty while it is refilled; it becomes visible again only
            ' if items were added.
            ListGrpAll.Visible = False
            ListGrpAll.Items.Clear()
            ListGrpAll.Tag = StringGRA
            ListGrpAll.HeaderStyle = Grund.ASet.f7_chkHeader
            ListGrpAll.GridLines = Grund.ASet.f7_Gitter
            ListGrpAll.LabelEdit = Grund.ASet.f7_RenameNode
            ' The photo-size menu entries lose their check marks and images here and are set again
            ' later by ListGrpAll_Menu.
            ContextG_Foto_096.Checked = False
            ContextG_Foto_128.Checked = False
            ContextG_Foto_192.Checked = False
            ContextG_Foto_256.Checked = False
            ContextG_Foto_096.Image = Nothing
            ContextG_Foto_128.Image = Nothing
            ContextG_Foto_192.Image = Nothing
            ContextG_Foto_256.Image = Nothing
            ContextFSize_Min.Image = Nothing
            ContextFSize_Def.Image = Nothing
            ContextFSize_Big.Image = Nothing
            ContextFSize_Max.Image = Nothing
            ' The cancel button is reset to its normal text and stays hidden until a photo load
            ' passes 48 records.
            But_ESC.Visible = False
            But_ESC.Text = "Abbrechen"
            ButESC = False
            GRPBez01.ForeColor = Grund.ASet.f7_Color1
            ToolV_View(False)
            Status_LastEdit(-1)
            Split1.Refresh()
            '------------------------------------------------------------------------------------------
            If Grund.ASet.f7_chkFilter Then
                ' With the filter bar switched on, the list leaves room for the ToolV bar at the
                ' bottom of PanelGRP.
                ListGrpAll.Height = PanelGRP.Height - ListGrpAll.Top - ToolV.Height
            Else
                ListGrpAll.Height = PanelGRP.Height - ListGrpAll.Top
            End If
            ' In write-protected mode the group panel is forced into view.
            If Grund.Schreibschutz Then : PanelGRP.Visible = True : PanelGRP.BringToFront() : End If
            ' Slot 0 of ZAH, SOR and SOI is never used; records start at index 1, so ZAHAnz equals
            ' both the record count and the last index.
            ZAHAnz = 0 : ReDim ZAH(ZAHAnz) : ReDim SOR(ZAHAnz) : ReDim SOI(ZAHAnz)

            SortInteger = False : SortZahl = False

            '------------------------------------------------------------------------------------------
            ListGrpAll_Text(StringGRA, False)

            '------------------------------------------------------------------------------------------
            MerkView = Grund.ASet.f1_GrpAllView
            If Grund.ASet.f7_SetDetail Then
                If MerkView = 0 Or MerkView = 4 Then
                    ' In the photo or tile view, a group with more than 100 records is
                    ' shown in detail view (View 1) instead. TestFilterON passes this on to
                    ' ToolV_View at the end.
                    If ListGrpAll_Anz(StringGRA, GrpBreak) > 100 Then
                        MerkView = 1 : TestFilterON = True
                    End If
                End If
            End If

            '------------------------------------------------------------------------------------------
            If MerkView = 4 Then
                ' Tile view uses fixed 166×166 images in 332×180 tiles, whatever the icon-size
                ' setting is.
                MerkFotoSize = Grund.ASet.f1_ListGrpIconSize
                DataImagesBig.ImageSize = New Size(166, 166)
                ListGrpAll.TileSize = New Size(332, 180)
            Else
                If MerkView = 0 And MerkFotoSize > 0 Then
                    Grund.ASet.f1_ListGrpIconSize = MerkFotoSize
                    MerkFotoSize = 0
                End If
                ' Icon sizes 1 to 4 map to 116, 166, 206 and 256 pixels square; any other value
                ' leaves the image list size unchanged.
                Select Case Grund.ASet.f1_ListGrpIconSize
                    Case 1 : DataImagesBig.ImageSize = New Size(116, 116)
                    Case 2 : DataImagesBig.ImageSize = New Size(166, 166)
                    Case 3 : DataImagesBig.ImageSize = New Size(206, 206)
                    Case 4 : DataImagesBig.ImageSize = New Size(256, 256)
                End Select
            End If
            ' ListGrpAll.View takes MerkView as a View value, so 1 is Details and 3 is List. These
            ' views need no photos, so the image list holds nine fixed 24-pixel icons, and ART
            ' values from the records index into it.
            If MerkView = 3 Or MerkView = 1 Then
                DataImagesBig.Images.Clear()
                DataImagesBig.Images.Add(Grund.ImgOrd24(0))
                DataImagesBig.Images.Add(Grund.ImgOrd24(0))
                DataImagesBig.Images.Add(Grund.ImgOrd24(0))
                DataImagesBig.Images.Add(Grund.ImgOrd24(0))
                DataImagesBig.Images.Add(Grund.ImgOrd24(0))
                DataImagesBig.Images.Add(Grund.ImgOrd24(9))
                DataImagesBig.Images.Add(Grund.ImgOrd24(0))
                DataImagesBig.Images.Add(Grund.ImgOrd24(0))
                DataImagesBig.Images.Add(Grund.ImgOrd24(0))
                ContextG_Foto.Visible = False
                ' There are 13 sortable columns, 0 to 12, so an out-of-range sort column falls
                ' back to the name column.
                If ListGrpSort > 12 Then : ListGrpSort = 0
                End If
                ' Every header first gets image 18, and then only the sorted column gets 16 or 17,
                ' depending on ListGrpSortAZ.
                ListGrpAll.Columns(0).ImageIndex = 18 : ListGrpAll.Columns(1).ImageIndex = 18
                ListGrpAll.Columns(2).ImageIndex = 18 : ListGrpAll.Columns(3).ImageIndex = 18
                ListGrpAll.Columns(4).ImageIndex = 18 : ListGrpAll.Columns(5).ImageIndex = 18
                ListGrpAll.Columns(6).ImageIndex = 18 : ListGrpAll.Columns(7).ImageIndex = 18
                ListGrpAll.Columns(8).ImageIndex = 18 : ListGrpAll.Columns(9).ImageIndex = 18
                ListGrpAll.Columns(10).ImageIndex = 18 : ListGrpAll.Columns(11).ImageIndex = 18
                ListGrpAll.Columns(12).ImageIndex = 18
                ' When ListGrpSortAZ is set, the sorted result is reversed further down, so this
                ' flag means descending order.
                If ListGrpSortAZ Then
                    ListGrpAll.Columns(ListGrpSort).ImageIndex = 16
                Else
                    ListGrpAll.Columns(ListGrpSort).ImageIndex = 17
                End If
            Else
                ' In the photo views, index 0 holds the null_128 placeholder and each record's
                ' photo is appended in the loop, so ART becomes that photo's index.
                DataImagesBig.Images.Clear()
                DataImagesBig.Images.Add(My.Resources.Resources.null_128)
                ContextG_Foto.Visible = True
            End If
            If GrpBreak = False Then
                ' NotifyVisible is true only for LargeIcon and Tile, the views that load a photo
                ' per record; only they show the cancel button and pump messages during the loop.
                ListGrpAll.View = MerkView
                Select Case ListGrpAll.View
                    Case View.Details : NotifyVisible = False
                    Case View.List : NotifyVisible = False
                    Case View.LargeIcon : NotifyVisible = True
                    Case View.Tile : NotifyVisible = True
                End Select
            End If
            '------------------------------------------------------------------------------------------
            If StringGRA = "*" Then : ShowGroup = True
            End If
            ' ProLab is a bar inside ProPanel that grows from width 1 to the full panel width as
            ' the loop advances.
            ProPanel.Visible = True : ProPanel.BringToFront()
            ProLab.Visible = True : ProLab.Left = -10 : ProLab.Width = 1
            ' TagsON is recomputed over all records, not only the listed ones, and later decides
            ' whether the tag tool button is shown.
            Grund.TagsON = False
            '------------------------------------------------------------------------------------------
            If GrpBreak = False Then
                Dim LAB = Grund.DataSumme
                Dim iIx As Integer

                ' First pass: walks every record, marks it unlisted, and copies those that match
                ' the group and the filter into ZAH.
                For IndexA = 1 To LAB
                    ' PosListGrp stays 0 for every record that does not end up in the list; listed
                    ' records receive their 1-based row number in the second pass.
                    Grund.DATA(IndexA).PosListGrp = 0
                    If Grund.DATA(IndexA).TAGS <> "" Then : Grund.TagsON = True
                    End If
                    GrpFoldOn = False
                    ' With the subfolder option, any group name that starts with StringGRA
                    ' matches. For example, "Kunden" matches "Kunden" and "Kunden\Nord", and also
                    ' "Kunden2". Without it the names must be equal.
                    If Grund.ASet.f7_chkFolUnder Then
                        If Grund.DATA(IndexA).GRA.StartsWith(StringGRA) Or StringGRA = "*" Then : GrpFoldOn = True
                        End If
                    Else
                        If Grund.DATA(IndexA).GRA = StringGRA Or StringGRA = "*" Then : GrpFoldOn = True
                        End If
                    End If

                    If GrpFoldOn Then

                        '----------------------------------------------------------------------------------
                        If Filter_Treffer(IndexA, ToolV_CoFilter.Text) Then

                            '----------------------------------------------------------------------------------
                            If Grund.DATA(IndexA).PLZ_Wohnort <> "" Then
                                ' iAb counts records whose non-empty postal code Grund.IsZahl
                                ' rejects, and it is only used to clear SortZahl before sorting.
                                If Grund.IsZahl(Grund.DATA(IndexA).PLZ_Wohnort) = False Then iAb += 1
                            End If
                            '----------------------------------------------------------------------------------
                            If ListGrpAll.View = View.Details Then Grund.DATA(IndexA).PRO = Grund.GetDataByteFile(IndexA)
                            ' In Details view, PRO was just refreshed from Grund.GetDataByteFile
                            ' and written back into the record, so the size column and sort key 12
                            ' are only current in that view.
                            If Grund.DataSumme > 0 Then
                                ' ZAH grows by one slot per matching record with ReDim Preserve,
                                ' which keeps the entries already copied.
                                ZAHAnz += 1
                                ReDim Preserve ZAH(ZAHAnz)
                                ZAH(ZAHAnz).BEZ = Grund.DATA(IndexA).BEZ
                                ZAH(ZAHAnz).IND = IndexA
                                ZAH(ZAHAnz).DAT = Grund.DATA(IndexA).DAT
                                ZAH(ZAHAnz).GRE = Grund.DATA(IndexA).GRE
                                ZAH(ZAHAnz).STA = Grund.DATA(IndexA).STA
                                ZAH(ZAHAnz).GRA = Grund.DATA(IndexA).GRA
                                ZAH(ZAHAnz).PRO = Grund.DATA(IndexA).PRO
                                ZAH(ZAHAnz).EDI = Grund.DATA(IndexA).EDI
                                ZAH(ZAHAnz).VER = Grund.DATA(IndexA).VER
                                ZAH(ZAHAnz).Vorname = Grund.DATA(IndexA).Vorname
                                ZAH(ZAHAnz).Nachname = Grund.DATA(IndexA).Nachname
                                ZAH(ZAHAnz).Ortsteil = Grund.DATA(IndexA).Ortsteil
                                ZAH(ZAHAnz).StrasseNr = Grund.DATA(IndexA).StrasseNr
                                ZAH(ZAHAnz).PLZ_Wohnort = Grund.DATA(IndexA).PLZ_Wohnort
                                ZAH(ZAHAnz).Wohnort = Grund.DATA(IndexA).Wohnort
                                ZAH(ZAHAnz).Region = Grund.DATA(IndexA).Region
                                ZAH(ZAHAnz).Firma = Grund.DATA(IndexA).gFirma
                                ZAH(ZAHAnz).Abteilung = Grund.DATA(IndexA).gAbteilung
                                ZAH(ZAHAnz).Bank = Grund.DATA(IndexA).Bank
                                ZAH(ZAHAnz).Feld1 = Grund.DATA(IndexA).Feld1
                                ZAH(ZAHAnz).Feld2 = Grund.DATA(IndexA).Feld2
                                ZAH(ZAHAnz).Feld3 = Grund.DATA(IndexA).Feld3
                                ZAH(ZAHAnz).Feld4 = Grund.DATA(IndexA).Feld4
                                ZAH(ZAHAnz).Feld5 = Grund.DATA(IndexA).Feld5
                                ZAH(ZAHAnz).Feld6 = Grund.DATA(IndexA).Feld6
                                ZAH(ZAHAnz).Feld7 = Grund.DATA(IndexA).Feld7
                                ZAH(ZAHAnz).Feld8 = Grund.DATA(IndexA).Feld8
                                ZAH(ZAHAnz).Feld9 = Grund.DATA(IndexA).Feld9
                                ZAH(ZAHAnz).Feld10 = Grund.DATA(IndexA).Feld10
                                ZAH(ZAHAnz).Feld11 = Grund.DATA(IndexA).Feld11
                                ZAH(ZAHAnz).Feld12 = Grund.DATA(IndexA).Feld12
                                ZAH(ZAHAnz).Feld13 = Grund.DATA(IndexA).Feld13
                                ZAH(ZAHAnz).Feld14 = Grund.DATA(IndexA).Feld14
                                ZAH(ZAHAnz).Feld15 = Grund.DATA(IndexA).Feld15
                                ZAH(ZAHAnz).Feld16 = Grund.DATA(IndexA).Feld16
                                ZAH(ZAHAnz).Feld17 = Grund.DATA(IndexA).Feld17
                                ZAH(ZAHAnz).Feld18 = Grund.DATA(IndexA).Feld18
                                ZAH(ZAHAnz).TodesTag = Grund.DATA(IndexA).TodesTag
                                ZAH(ZAHAnz).GebDate = Grund.DATA(IndexA).Geburtstag
                                ZAH(ZAHAnz).Bemerkung = Grund.DATA(IndexA).Bemerkung
                                ZAH(ZAHAnz).Ordner = Grund.DATA(IndexA).DatOrdner

                                ' A record with no birth date gets a sentinel key that always
                                ' sorts it last. Ascending, "22000101" sorts after every real
                                ' yyyymmdd key; with ListGrpSortAZ, "17000101" sorts first and the
                                ' later reversal moves it to the end.
                                If ZAH(ZAHAnz).GebDate = "" Then
                                    If ListGrpSortAZ Then 'reverse
                                        ZAH(ZAHAnz).GebDateN = "17000101"
                                    Else
                                        ZAH(ZAHAnz).GebDateN = "22000101"
                                    End If
                                End If

                                ' GebAge stays 0 unless a full birth date is present below; with
                                ' integer sorting, 0 counts as "no key".
                                ZAH(ZAHAnz).GebAge = 0
                                ZAH(ZAHAnz).iLnk = Grund.DATA(IndexA).iLNK
                                ZAH(ZAHAnz).Tags = Grund.DATA(IndexA).TAGS
                                ' Only the first two private e-mail addresses are kept; pEANZ of 2
                                ' or more reads entries 1 and 2, so pPEMail is used 1-based.
                                Select Case Grund.DATA(IndexA).pEANZ
                                    Case 0 : ZAH(ZAHAnz).pEmail1 = ""
                                        ZAH(ZAHAnz).pEmail2 = ""
                                    Case 1 : ZAH(ZAHAnz).pEmail1 = Grund.DATA(IndexA).pPEMail(1).Whois
                                        ZAH(ZAHAnz).pEmail2 = ""
                                    Case Else : ZAH(ZAHAnz).pEmail1 = Grund.DATA(IndexA).pPEMail(1).Whois
                                        ZAH(ZAHAnz).pEmail2 = Grund.DATA(IndexA).pPEMail(2).Whois
                                End Select
                                ' Only the first business e-mail address is kept, under the same
                                ' 1-based rule.
                                Select Case Grund.DATA(IndexA).gEANZ
                                    Case 0 : ZAH(ZAHAnz).gEmail1 = ""
                                    Case Else : ZAH(ZAHAnz).gEmail1 = Grund.DATA(IndexA).gGEmail(1).Whois
                                End Select

                                ZAH(ZAHAnz).FotoName = Grund.DATA(IndexA).FotoName
                                ZAH(ZAHAnz).DatOrdner = Grund.DATA(IndexA).DatOrdner
                                Dim Agee As Integer = 0
                                ' A birth date of exactly 10 characters is read as dd.mm.yyyy and
                                ' turned into a sortable yyyymmdd key, so "24.12.1980" becomes
                                ' "19801224". The age is computed from birth and death day.
                                If ZAH(ZAHAnz).GebDate.Length = 10 Then
                                    ZAH(ZAHAnz).GebDateN = Mid(ZAH(ZAHAnz).GebDate, 7, 4) & Mid(ZAH(ZAHAnz).GebDate, 4, 2) & Mid(ZAH(ZAHAnz).GebDate, 1, 2)
                                    Agee = Grund.Get_ExactAge(Grund.DATA(IndexA).Geburtstag, Grund.DATA(IndexA).TodesTag)
                                    ZAH(ZAHAnz).GebAge = Agee
                                End If

                                ' In the photo views, each record's picture is appended to the
                                ' image list and its index becomes the item image, so image
                                ' indexes and rows stay in step only while records are added in
                                ' this order.
                                If MerkView = 0 Or MerkView = 4 Then
                                    DataImagesBig.Images.Add(ListGrpGetFoto(IndexA, Agee))
                                    ZAH(ZAHAnz).ART = DataImagesBig.Images.Count - 1
                                Else
                                    ' With marking switched on, the icon is chosen by priority:
                                    ' favourite (ImageCountOpen + 3), then edited (+2), then VER
                                    ' (+1), then the record's own ART. Without marking, only the
                                    ' favourite check applies. Fav_Exists is evaluated even when
                                    ' f7_FavView is off, because And does not short-circuit.
                                    If Grund.ASet.f7_ChkMark Then
                                        If Fav_Exists(ZAH(ZAHAnz).BEZ) And Grund.ASet.f7_FavView Then
                                            ZAH(ZAHAnz).ART = Grund.ImageCountOpen + 3
                                        Else
                                            If ZAH(ZAHAnz).EDI Then
                                                ZAH(ZAHAnz).ART = Grund.ImageCountOpen + 2
                                            Else
                                                If ZAH(ZAHAnz).VER Then
                                                    ZAH(ZAHAnz).ART = Grund.ImageCountOpen + 1
                                                Else
                                                    ZAH(ZAHAnz).ART = Grund.DATA(IndexA).ART
                                                End If
                                            End If
                                        End If
                                    Else
                                        If Fav_Exists(ZAH(ZAHAnz).BEZ) And Grund.ASet.f7_FavView Then
                                            ZAH(ZAHAnz).ART = Grund.ImageCountOpen + 3
                                        Else
                                            ZAH(ZAHAnz).ART = Grund.DATA(IndexA).ART
                                        End If
                                    End If
                                End If
                                ' DAT and GRE are read as yyyymmdd text and shown as dd.mm.yyyy;
                                ' an empty value stays empty.
                                Dim T = ZAH(ZAHAnz).DAT
                                If T <> "" Then
                                    ZAH(ZAHAnz).DateEDI = Mid(T, 7, 2) & "." & Mid(T, 5, 2) & "." & Mid(T, 1, 4)
                                Else
                                    ZAH(ZAHAnz).DateEDI = ""
                                End If

                                Dim ABC = ZAH(ZAHAnz).GRE
                                If ABC <> "" Then
                                    ZAH(ZAHAnz).DateGRE = Mid(ABC, 7, 2) & "." & Mid(ABC, 5, 2) & "." & Mid(ABC, 1, 4)
                                Else
                                    ZAH(ZAHAnz).DateGRE = ""
                                End If

                                ' SOR and SOI grow in step with ZAH, so Array.Sort can reorder ZAH
                                ' by either key array index for index.
                                ReDim Preserve SOR(ZAHAnz)
                                ReDim Preserve SOI(ZAHAnz)
                                SOR(ZAHAnz) = ""
                                SOI(ZAHAnz) = 0

                                ' SortInteger is reset per record; since ListGrpSort does not
                                ' change inside the loop, every record takes the same branch
                                ' below.
                                SortInteger = False
                                Select Case ListGrpSort
                                    Case 0 : SOR(ZAHAnz) = Grund.DATA(IndexA).BEZ

                                    ' The key for the six configurable columns comes from
                                    ' ListGrpAll_Load_Feld, given that column's field, its field
                                    ' type and the record index.
                                    Case 1 : ListGrpAll_Load_Feld(Grund.ASet.f7_Field1, Grund.ASet.f7_FieldTyp1, IndexA)
                                    Case 2 : ListGrpAll_Load_Feld(Grund.ASet.f7_Field2, Grund.ASet.f7_FieldTyp2, IndexA)
                                    Case 3 : ListGrpAll_Load_Feld(Grund.ASet.f7_Field3, Grund.ASet.f7_FieldTyp3, IndexA)
                                    Case 4 : ListGrpAll_Load_Feld(Grund.ASet.f7_Field4, Grund.ASet.f7_FieldTyp4, IndexA)
                                    Case 5 : ListGrpAll_Load_Feld(Grund.ASet.f7_Field5, Grund.ASet.f7_FieldTyp5, IndexA)
                                    Case 6 : ListGrpAll_Load_Feld(Grund.ASet.f7_Field6, Grund.ASet.f7_FieldTyp6, IndexA)

                                    ' Columns 7, 9, 10 and 11 sort as text: birth key yyyymmdd,
                                    ' DAT, GRE and folder. Columns 8 (age) and 12 (PRO) sort as
                                    ' integers.
                                    Case 7 : SOR(ZAHAnz) = ZAH(ZAHAnz).GebDateN
                                    Case 8 : SortInteger = True : SOI(ZAHAnz) = ZAH(ZAHAnz).GebAge
                                    Case 9 : SOR(ZAHAnz) = ZAH(ZAHAnz).DAT
                                    Case 10 : SOR(ZAHAnz) = ZAH(ZAHAnz).GRE
                                    Case 11 : SOR(ZAHAnz) = ZAH(ZAHAnz).DatOrdner
                                    Case 12 : SortInteger = True : SOI(ZAHAnz) = ZAH(ZAHAnz).PRO
                                End Select
                            End If
                        End If
                    End If

                    ' The progress bar is redrawn only when the percentage changes and more than
                    ' 15 records have passed. For example, with 2000 records, record 500 gives 25
                    ' percent and a bar a quarter of the panel wide.
                    If IndexA > 0 And Grund.DataSumme > 0 Then
                        Lop += 1
                        iIx = CInt(100 / Grund.DataSumme * IndexA)
                        If iIx <> CInt(ProLab.Tag) And Lop > 15 Then
                            Lop = 0
                            ProLab.Tag = iIx
                            ProLab.Left = 0
                            ProLab.Width = CInt(ProPanel.Width / Grund.DataSumme * IndexA)
                            ProPanel.Refresh()
                        End If
                    End If

                    ' When photos are loading and more than 48 records have matched, every 16th
                    ' record shows the cancel button once and calls DoEvents, so input is handled
                    ' during a long load.
                    If NotifyVisible Then
                        If ZAHAnz > 48 Then
                            TIM += 1
                            If TIM = 16 Then
                                TIM = 0
                                If But_ESC.Visible = False Then
                                    But_ESC.Visible = True
                                    But_ESC.BringToFront()
                                    But_ESC.Refresh()
                                    Me.Refresh()
                                End If
                                My.Application.DoEvents()
                            End If
                        End If
                    End If

                    ' GrpBreak is checked after DoEvents, so a break set while messages were
                    ' pumped stops the first pass at once.
                    If GrpBreak Then Exit For
                Next
            End If

            ' The tag tool button is shown only if any record in the database has tags.
            ToolV_Tags.Visible = Grund.TagsON

            If GrpBreak = False Then
                ListGrpAll.LargeImageList = DataImagesBig
                ' Scrolling is off while items are added and is switched on again after a complete
                ' load.
                ListGrpAll.Scrollable = False
                ListGrpAll.BackColor = Grund.ASet.f7_Color0
                ListGrpAll.ForeColor = Grund.ASet.f7_Color1

                ' BeginUpdate suppresses redraws until the EndUpdate call further down, which also
                ' runs when the load is broken off.
                ListGrpAll.BeginUpdate()

                '---------------------------------------------------------------------------------  
                If iAb > 0 Then SortZahl = False
                ' Sorting is skipped when no record has a key, and ZAH then stays in database
                ' order. Array.Sort does not keep equal keys in order, so records with the same
                ' key can appear in any order.
                If SortInteger Then
                    Dim Have As Integer = 0
                    For x = 1 To ZAHAnz
                        If SOI(x) > 0 Then Have += 1
                    Next
                    If Have > 0 Then
                        ' Only indexes 1 to ZAHAnz are sorted, which keeps the unused slot 0 out
                        ' of the integer sort.
                        Array.Sort(SOI, ZAH, 1, ZAHAnz)
                        If ListGrpSortAZ Then Array.Reverse(ZAH, 1, ZAHAnz)
                    End If
                Else
                    Dim Have As Integer = 0
                    For x = 1 To ZAHAnz
                        If SOR(x) <> "" Then Have += 1
                    Next
                    If Have > 0 Then
                        ' The whole array is sorted here, including slot 0. Its key from the ReDim
                        ' is Nothing, which the default comparer orders before every non-Nothing
                        ' string, so slot 0 keeps its place.
                        Array.Sort(SOR, ZAH)
                        If ListGrpSortAZ Then Array.Reverse(ZAH, 1, ZAHAnz)
                    End If
                End If
                '---------------------------------------------------------------------------------  
                For IndexA = 1 To ZAHAnz
                    ' Second pass: builds one ListViewItem per entry of the now sorted ZAH, in
                    ' sorted order.
                    If GrpBreak Then Exit For
                    ' The DatsFeld1 to DatsFeld6 values read next are those left by
                    ' ListGrpAll_Load_Datsfeld for this row; a non-empty value sets the column's
                    ' flag.
                    ListGrpAll_Load_Datsfeld(IndexA)

                    If DatsFeld1 <> "" Then iBv = 1
                    If DatsFeld2 <> "" Then iCw = 1
                    If DatsFeld3 <> "" Then iDx = 1
                    If DatsFeld4 <> "" Then iEy = 1
                    If DatsFeld5 <> "" Then iFz = 1
                    If DatsFeld6 <> "" Then iGo = 1
                    ' Birth date and age fill columns 7 and 8 only when the column option is on
                    ' and a birth date exists.
                    If Grund.ASet.f7_chk_Col8 Then
                        If ZAH(IndexA).GebDate <> "" Then
                            DatsFeld7 = ZAH(IndexA).GebDate
                            DatsFeld8 = ZAH(IndexA).GebAge
                            iHp = 1
                            iIq = 1
                        End If
                    End If
                    If Grund.ASet.f7_chk_Col9 Then
                        If ZAH(IndexA).DateEDI <> "" Then
                            Datsfeld9 = ZAH(IndexA).DateEDI
                            iJr = 1
                        End If
                        If ZAH(IndexA).DateGRE <> "" Then
                            Datsfeld10 = ZAH(IndexA).DateGRE
                            iKs = 1
                        End If
                    End If
                    If Grund.ASet.f7_chk_Col11 Then
                        If ZAH(IndexA).DatOrdner = "" Then
                            Datsfeld11 = ""
                        Else
                            Datsfeld11 = ZAH(IndexA).DatOrdner
                            iLt = 1
                        End If
                    End If
                    If Grund.ASet.f7_chk_Col12 Then
                        If ZAH(IndexA).PRO > 0 Then
                            ' The byte count is shown with group separators from the current
                            ' culture, so 1234567 appears as 1,234,567 in English formatting and
                            ' as 1.234.567 in German formatting.
                            Datsfeld12 = String.Format("{0:0,0}", ZAH(IndexA).PRO)
                            iMu = 1
                        End If
                    End If

                    Dim tDez As String = ""
                    Dim tTT As String = ""
                    ' A record with a death day gets "† " in front of the age in column 8.
                    If ZAH(IndexA).TodesTag <> "" Then tDez = "† "
                    ListGrpAll.ForeColor = Grund.ASet.f7_Color1
                    ' The item carries the name plus 12 data columns and a blank 13th column that
                    ' later fills the remaining width; its image is the ART index chosen in the
                    ' first pass.
                    Dim LAG As New ListViewItem(New String() {ZAH(IndexA).BEZ, DatsFeld1, DatsFeld2, DatsFeld3, DatsFeld4, DatsFeld5, DatsFeld6, DatsFeld7,
                                                              tDez & DatsFeld8, Datsfeld9, Datsfeld10, Datsfeld11, Datsfeld12, " "}, ZAH(IndexA).ART)
                    ' Tag holds the record's index in Grund.DATA, which later lookups and the
                    ' selection search use to map rows back to records.
                    LAG.Tag = ZAH(IndexA).IND
                    LAG.ToolTipText = Nothing
                    Dim LG As ListViewItem = LAG
                    ' Row striping applies only in Details view: rows alternate between two
                    ' shades, with separate pairs for dark and light mode.
                    If Grund.ASet.f7_ChkRowColor And MerkView = 1 Then
                        LG.UseItemStyleForSubItems = True
                        If TestFilter = 0 Then
                            TestFilter = 1
                            If Grund.ASet.f1_DarkMode Then
                                LG.BackColor = Color.FromArgb(20, 20, 20)
                            Else
                                LG.BackColor = Color.FromArgb(245, 245, 245)
                            End If
                        Else
                            TestFilter = 0
                            If Grund.ASet.f1_DarkMode Then
                                LG.BackColor = Color.FromArgb(32, 32, 32)
                            Else
                                LG.BackColor = Color.FromArgb(255, 255, 255)
                            End If
                        End If
                    End If
                    '----------------------------
                    Dim TT As String = ""
                    ' The tooltip lists the names of linked records under a heading, one per line,
                    ' using the record's iLNK count and its 1-based ILINK entries.
                    If Grund.DATA(ZAH(IndexA).IND).iLNK > 0 Then
                        TT = "Verlinkt mit:"
                        For m = 1 To Grund.DATA(ZAH(IndexA).IND).iLNK
                            TT = TT & vbCrLf & Grund.DATA(ZAH(IndexA).IND).ILINK(m).Name
                        Next
                    End If
                    If Grund.TagsON And ZAH(IndexA).Tags <> "" Then
                        ' Tags are stored as one string separated by "-", and empty parts are
                        ' skipped. For example, "-x-y" splits into "", "x" and "y", and the
                        ' tooltip lists "- x" and "- y" on separate lines.
                        Dim myTags() As String = Split(ZAH(IndexA).Tags, "-")
                        If myTags IsNot Nothing Then
                            Dim iTags As String = ""
                            For zx = 0 To UBound(myTags)
                                If myTags(zx) <> "" Then
                                    If zx < UBound(myTags) Then
                                        iTags = iTags & "- " & myTags(zx) & vbCrLf
                                    Else
                                        iTags = iTags & "- " & myTags(zx)
                                    End If
                                End If
                            Next
                            If iTags.Trim <> "" Then
                                TT = TT.Trim & vbCrLf & vbCrLf & "Enthaltene Tags:" & vbCrLf & iTags.Trim
                            End If
                        End If
                    End If
                    If TT.Trim <> "" Then LG.ToolTipText = TT.Trim
                    '----------------------------
                    ListGrpAll.Items.AddRange(New ListViewItem() {LG})
                    If GrpBreak Then Exit For
                    ' The row number is written back into the record only after the item was
                    ' added, so an interrupted load leaves later records at 0.
                    Grund.DATA(ZAH(IndexA).IND).PosListGrp = IndexA
                Next

                ' The font is chosen for the view the list actually uses, which may be the forced
                ' Details view.
                ListGrpAll_SetFont(MerkView)

                If GrpBreak = False Then
                    If Grund.DataSumme > 0 Then
                        ListGrpAll_Menu()
                        '-----------------------------------------------------------------
                        If iBv > 0 Or Grund.ASet.f7_Field1 <> 1 Then ContextG_Sort01.Visible = True
                        If iCw > 0 Or Grund.ASet.f7_Field2 <> 1 Then ContextG_Sort02.Visible = True
                        If iDx > 0 Or Grund.ASet.f7_Field3 <> 1 Then ContextG_Sort03.Visible = True
                        If iEy > 0 Or Grund.ASet.f7_Field4 <> 1 Then ContextG_Sort04.Visible = True
                        If iFz > 0 Or Grund.ASet.f7_Field5 <> 1 Then ContextG_Sort05.Visible = True
                        If iGo > 0 Or Grund.ASet.f7_Field6 <> 1 Then ContextG_Sort06.Visible = True
                        If iHp > 0 Or Grund.ASet.f7_chk_Col8 Then ContextG_Sort07.Visible = True
                        If iIq > 0 Or Grund.ASet.f7_chk_Col8 Then ContextG_Sort08.Visible = True
                        If iJr > 0 Or Grund.ASet.f7_chk_Col9 Then ContextG_Sort09.Visible = True
                        If iKs > 0 Or Grund.ASet.f7_chk_Col9 Then ContextG_Sort10.Visible = True
                        If iLt > 0 Or Grund.ASet.f7_chk_Col11 Then ContextG_Sort11.Visible = True
                        If iMu > 0 Or Grund.ASet.f7_chk_Col12 Then ContextG_Sort12.Visible = True
                        '-----------------------------------------------------------------
                        If iBv > 0 Or Grund.ASet.f7_Field1 <> 1 Then ContextP_Sort01.Visible = True
                        If iCw > 0 Or Grund.ASet.f7_Field2 <> 1 Then ContextP_Sort02.Visible = True
                        If iDx > 0 Or Grund.ASet.f7_Field3 <> 1 Then ContextP_Sort03.Visible = True
                        If iEy > 0 Or Grund.ASet.f7_Field4 <> 1 Then ContextP_Sort04.Visible = True
                        If iFz > 0 Or Grund.ASet.f7_Field5 <> 1 Then ContextP_Sort05.Visible = True
                        If iGo > 0 Or Grund.ASet.f7_Field6 <> 1 Then ContextP_Sort06.Visible = True
                        If iHp > 0 Or Grund.ASet.f7_chk_Col8 Then ContextP_Sort07.Visible = True
                        If iIq > 0 Or Grund.ASet.f7_chk_Col8 Then ContextP_Sort08.Visible = True
                        If iJr > 0 Or Grund.ASet.f7_chk_Col9 Then ContextP_Sort09.Visible = True
                        If iKs > 0 Or Grund.ASet.f7_chk_Col9 Then ContextP_Sort10.Visible = True
                        If iLt > 0 Or Grund.ASet.f7_chk_Col11 Then ContextP_Sort11.Visible = True
                        If iMu > 0 Or Grund.ASet.f7_chk_Col12 Then ContextP_Sort12.Visible = True
                        '-----------------------------------------------------------------
                    End If

                    ' Unless CoFilterNoSelect is set, the filter text is stored in lower case and
                    ' the filter list is refreshed.
                    If CoFilterNoSelect = False Then
                        Filter_Add(ToolV_CoFilter.Text.ToLower)
                        Filter_Set()
                    End If
                    ' The working arrays are released; the next load recreates them with ReDim.
                    ZAH = Nothing
                    SOR = Nothing
                    SOI = Nothing
                    ZAHAnz = 0

                    ListGrpAll.Tag = StringGRA
                    ListGrpAll.Scrollable = True

                    ' In LargeIcon view, icon spacing is the image size plus 24 pixels across and
                    ' 52 down, so 166-pixel images give 190 × 218.
                    If MerkView = 0 Then Win32Api.SetSpacing_Icons(ListGrpAll, DataImagesBig.ImageSize.Width + 24, DataImagesBig.ImageSize.Height + 52)
                    ' The status bar shows the current tree group or, without one, the database
                    ' label.
                    If Grund.TreeGRP <> "" Then
                        Status1_Info.Text = Grund.TreeGRP
                    Else
                        Status1_Info.Text = "Datenbank"
                    End If
                    GrpBezSort.Visible = True
                End If
                ' EndUpdate pairs the earlier BeginUpdate, and the progress bar is drawn full on
                ' both paths.
                ListGrpAll.EndUpdate()
                ProLab.Width = ProPanel.Width
                ProPanel.Refresh()
            End If
        End If

        ' Runs on every path that passed the two early exits, including an empty database and a
        ' break.
        ListGrpAll_Text(StringGRA, True)

        ' After a break the partial list is cleared, the list tag returns to the value kept in
        ' But_ESC.Tag, and the button turns into a reload button with ButESC set.
        If GrpBreak Then
            GRPBez01.Text = "Die Auflistung der Datensätze wurde abgebrochen ..." : GRPBez01.ForeColor = Color.DarkOrange
            ListGrpAll.Items.Clear() : ListGrpAll.Tag = But_ESC.Tag
            But_ESC.Text = "Neu laden"
            ButESC = True
        Else
            ListGrpAll_Select()
            But_ESC.Visible = False : GRPBez01.ForeColor = Grund.ASet.f7_Color1
        End If

        ProPanel.Visible = False : ProLab.Left = -10 : ProLab.Width = 1
        ' Releasing GrpRun and clearing GrpBreak here lets the next load start normally.
        GrpEdit = False : GrpRun = False : GrpBreak = False
        ' TestFilterON tells ToolV_View whether Details view was forced because the group was
        ' large.
        ToolV_View(TestFilterON)
        Menu_Set()

        ' An empty result leaves the list hidden.
        If ListGrpAll.Items.Count = 0 Or GrpBreak Then
            ListGrpAll.Visible = False
        Else
            '-----------------------------------------------------------------------------------
            If ListGrpAll.View = View.Details Then
                ' The first column starts at 300 pixels and all columns are then auto-sized to
                ' their headers before unneeded ones are collapsed.
                ColGrpAll1.Width = 300
                ListGrpAll.AutoResizeColumns(ColumnHeaderAutoResizeStyle.HeaderSize)

                ' Field type 2 right-aligns the matching configurable column; every other type
                ' aligns it left.
                If Grund.ASet.f7_FieldTyp1 = 2 Then
                    ColGrpAll1.TextAlign = HorizontalAlignment.Right
                Else
                    ColGrpAll1.TextAlign = HorizontalAlignment.Left
                End If
                If Grund.ASet.f7_FieldTyp2 = 2 Then
                    ColGrpAll2.TextAlign = HorizontalAlignment.Right
                Else
                    ColGrpAll2.TextAlign = HorizontalAlignment.Left
                End If
                If Grund.ASet.f7_FieldTyp3 = 2 Then
                    ColGrpAll3.TextAlign = HorizontalAlignment.Right
                Else
                    ColGrpAll3.TextAlign = HorizontalAlignment.Left
                End If
                If Grund.ASet.f7_FieldTyp4 = 2 Then
                    ColGrpAll4.TextAlign = HorizontalAlignment.Right
                Else
                    ColGrpAll4.TextAlign = HorizontalAlignment.Left
                End If
                If Grund.ASet.f7_FieldTyp5 = 2 Then
                    ColGrpAll5.TextAlign = HorizontalAlignment.Right
                Else
                    ColGrpAll5.TextAlign = HorizontalAlignment.Left
                End If
                If Grund.ASet.f7_FieldTyp6 = 2 Then
                    ColGrpAll6.TextAlign = HorizontalAlignment.Right
                Else
                    ColGrpAll6.TextAlign = HorizontalAlignment.Left
                End If
                '--------------------------------------------------------------
                If Grund.ASet.f7_Field1 = 1 Then ColGrpAll1.Width = 0
                ' A column is collapsed to width 0 when its field is set to 1 or when no row had a
                ' value in it.
                If Grund.ASet.f7_Field2 = 1 Then ColGrpAll2.Width = 0
                If Grund.ASet.f7_Field3 = 1 Then ColGrpAll3.Width = 0
                If Grund.ASet.f7_Field4 = 1 Then ColGrpAll4.Width = 0
                If Grund.ASet.f7_Field5 = 1 Then ColGrpAll5.Width = 0
                If Grund.ASet.f7_Field6 = 1 Then ColGrpAll6.Width = 0
                '--------------------------------------------------------------
                If iBv = 0 Then ColGrpAll1.Width = 0
                ' The flags come from the second pass, so a column whose values were all empty
                ' disappears, whatever its setting.
                If iCw = 0 Then ColGrpAll2.Width = 0
                If iDx = 0 Then ColGrpAll3.Width = 0
                If iEy = 0 Then ColGrpAll4.Width = 0
                If iFz = 0 Then ColGrpAll5.Width = 0
                If iGo = 0 Then ColGrpAll6.Width = 0
                '--------------------------------------------------------------
                If iHp = 0 Then ColGrpAll7.Width = 0
                ' Column 7 checks only its flag, because iHp is set only while the column-8 option
                ' is on; the date, folder and size columns also collapse when their option is off.
                If iIq = 0 Or Not Grund.ASet.f7_chk_Col8 Then ColGrpAll8.Width = 0
                '--------------------------------------------------------------
                If iJr = 0 Or Not Grund.ASet.f7_chk_Col9 Then ColGrpAll9.Width = 0
                If iKs = 0 Or Not Grund.ASet.f7_chk_Col9 Then ColGrpAll10.Width = 0
                '--------------------------------------------------------------
                If iLt = 0 Or Not Grund.ASet.f7_chk_Col11 Then ColGrpAll11.Width = 0
                ' The last column then gets width -2, which lets it take the remaining width of
                ' the list.
                If iMu = 0 Or Not Grund.ASet.f7_chk_Col12 Then ColGrpAll12.Width = 0
                '--------------------------------------------------------------
                ColGrpAll13.Width = -2
            End If
            ' List view shows only the first column, so it gets a fixed 240-pixel width.
            If ListGrpAll.View = View.List Then ListGrpAll.Columns(0).Width = 240
            ListGrpAll.Visible = True
        End If
        '------------------------------------------------------------------------------------------------
        If Grund.DataIndex > 0 And ListGrpAll.Items.Count > 0 Then

            ' Searches for the row whose Tag equals Grund.DataIndex; PosB is 1-based, so 0 means
            ' not found.
            PosB = 0
            For IndexA = 0 To ListGrpAll.Items.Count - 1
                If CInt(ListGrpAll.Items(IndexA).Tag) = Grund.DataIndex Then
                    PosB = IndexA + 1
                    Exit For
                End If
            Next

            ' The found row is scrolled into view, selected and focused; if none matches, the
            ' first row takes its place and DataIndex is set to that row's record.
            If PosB > 0 Then
                Grund.DataIndex = ListGrpAll.Items(PosB - 1).Tag
                ListGrpAll.Items(PosB - 1).EnsureVisible()
                ListGrpAll.Items(PosB - 1).Selected = True
                ListGrpAll.Items(PosB - 1).Focused = True
            Else
                Grund.DataIndex = ListGrpAll.Items(0).Tag
                ListGrpAll.Items(0).EnsureVisible()
                ListGrpAll.Items(0).Selected = True
                ListGrpAll.Items(0).Focused = True
            End If

        End If
        ' Writes the load time in milliseconds to the debug output, measured from the start of the
        ' method.
        Debug.Print(" |Gruppe geladen".PadRight(30, " "c) & CInt(Now.Subtract(T0).TotalMilliseconds).ToString.PadLeft(4, " "c) & " ms")
        ' Ends the skip-on-error mode set at the start of the method.
        On Error GoTo 0
    End Sub

#End Region

End Class
