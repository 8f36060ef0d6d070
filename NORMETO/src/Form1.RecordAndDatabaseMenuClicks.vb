' Sets which menu, context-menu, toolbar and record-sheet items are shown and enabled, and routes
' menu clicks to the form's Intern_ and database routines. Menu_Folder handles a selected group
' and Menu_File a selected record. Each decides from Grund.Schreibschutz, a "Papierkorb\" path
' prefix, Grund.DataSumme against Grund.DataMax and the Grund.ASet flags. Both end by calling
' Menu_Schreibschutz or Menu_FileOGT, so those calls run last and override any state set before
' them. Menu_FileOGT reads the current record DATA(Grund.DataIndex) and Grund.DataTag to enable
' per-record actions.
Imports normeto.CL_Crypto
Imports normeto.CL_ImportTXT
Imports normeto.Form1.RowFilter
Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Permissions
Imports System.Net.NetworkInformation
Imports System.Windows.Forms.ListViewItem
Imports System.Data.SqlClient
Imports normeto.CL_Colors
Imports normeto.CL_DataSecure
Imports normeto.CL_IMAGE
Imports normeto.CL_Treeview
Imports normeto.CL_Settings
Imports normeto.CL_MarkCRYPT
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Prepares the menus for a group selected in the tree: record-level actions such as edit,
    ''' copy, move, delete and rename are disabled because no single record is the target. Group
    ''' actions depend on Grund.TreeGRA. The final call must stay last because it may hide or
    ''' re-enable items set earlier in this method.
    ''' </summary>
    Private Sub Menu_Folder()

        If Grund.Schreibschutz = True Then
            SymbolBlatt.Visible = False
        Else
            SymbolBlatt.Visible = True
        End If
        PanelGRP.Visible = True
        PanelALL.Visible = False
        ' FotoBox stays disabled while a group is shown and is enabled again elsewhere.
        FotoBox.Enabled = False 'automatisches starten Animierter Bilder oder GIFs verhindern...
        Menu_CopyZ.Enabled = False
        Menu_Copy.Enabled = False
        Menu_Edit.Enabled = False
        Menu_Move.Enabled = False
        Menu_Delete.Enabled = False
        Menu_Rename.Enabled = False
        Menu_FavAddFile.Visible = False
        Contx_FavAdd.Visible = False
        Menu_NextID.Enabled = False
        Menu_BackID.Enabled = False
        If Grund.Schreibschutz = False Then
            MenuSep3.Visible = True
        Else
            MenuSep3.Visible = False
        End If
        BMenu.Enabled = False
        BMenu_GoFolder.Visible = False
        SymbolBlatt_File.Text = ""
        SymbolBlatt_GrpLeg.Visible = True
        SymbolBlatt_File.Enabled = True
        SymbolGrpPrint.Visible = True
        SymbolBlatt_Bem.Visible = False

        XMenu_Edit.Enabled = False
        XMenu_Move.Enabled = False
        XMenu_Delete.Enabled = False
        XMenu_Delete_Trash.Enabled = False
        XMenu_Rename.Enabled = False

        ContextG_New.Visible = True 'workaround 1w
        ContextG_Sep1.Visible = True 'workaround 1w
        ContextG_Sep11.Visible = True 'workaround 1w
        ' ContextG_ViewSet runs after the three ContextG items above are made visible, so it
        ' starts from that state; the trash and capacity checks below then set their enabled
        ' flags.
        ContextG_ViewSet()

        ' Grund.TreeGRA is the path of the selected tree group. Inside the "Papierkorb\" branch,
        ' only moving a group stays enabled, so groups can still be moved out while creating,
        ' deleting, renaming and colouring are blocked.
        If Grund.TreeGRA.StartsWith("Papierkorb\") Then 'im Papierkorb ? dann bestimmte Funktionen sperren
            Menu_New.Enabled = False
            SymbolNew.Enabled = False
            XMenu_New.Enabled = False
            ContextG_New.Enabled = False

            Menu_GRP_New.Enabled = False
            Menu_GRP_Move.Enabled = True
            Menu_GRP_Delete.Enabled = False
            Menu_GRP_Rename.Enabled = False

            ContextG_GRP_New.Enabled = False
            ContextG_GRP_Move.Enabled = True
            ContextG_GRP_Delete.Enabled = False
            ContextG_GRP_Delete_Trash.Enabled = False
            ContextG_GRP_Color.Enabled = False
            ContextG_STA_Color.Enabled = False
            ContextG_STA_Color.Enabled = False
            ContextG_GRP_Rename.Enabled = False


        Else
            ' The New items are enabled only while the record count is strictly below the maximum.
            ' For example, with DataMax 500, a DataSumme of 499 allows one more record, while 500
            ' disables every New entry point.
            If Grund.DataSumme < Grund.DataMax Then ' nur wenn noch Platz vorhanden für neuem Datensatz
                Menu_New.Enabled = True
                SymbolNew.Enabled = True
                XMenu_New.Enabled = True
                ContextG_New.Enabled = True
            Else
                Menu_New.Enabled = False
                SymbolNew.Enabled = False
                XMenu_New.Enabled = False
                ContextG_New.Enabled = False
            End If

            Menu_GRP_Delete.Enabled = True
            Menu_GRP_Rename.Enabled = True
            Menu_GRP_Move.Enabled = True
            ContextG_GRP_New.Enabled = False
            Menu_GRP_New.Enabled = False

            ' A new subgroup is allowed only when a node is selected and its level is below 11. A
            ' node at level 10 can get a child at level 11, but a node at level 11 cannot, which
            ' caps the tree depth.
            If TreeView1.SelectedNode IsNot Nothing Then 'noch Level vorhanden um eine Stufe zu Tiefer zu gehen?
                If Me.GetNodeLevel(TreeView1.SelectedNode) < 11 Then
                    ContextG_GRP_New.Enabled = True
                    Menu_GRP_New.Enabled = True
                End If
            End If
            ContextG_GRP_Rename.Enabled = True
            ContextG_GRP_Move.Enabled = True
            ContextG_GRP_Delete.Enabled = True
            ContextG_GRP_Delete_Trash.Enabled = True
            ContextG_GRP_Color.Enabled = True
            ' The status-colour item is visible only when the f7_chkStatus setting is on, but it
            ' is always enabled here so that it works whenever it is shown.
            ContextG_STA_Color.Visible = Grund.ASet.f7_chkStatus
            ContextG_STA_Color.Enabled = True

        End If

        ' The "All" items are shown only when the menu, symbol bar and sheet are all switched off
        ' in the settings. If any one of the three is on, both items are hidden.
        If Grund.ASet.f7_chkMenu = False And
            Grund.ASet.f7_chkSymbol = False And
            Grund.ASet.f7_chkBlatt = False Then
            ContextG_All.Visible = True 'workaround 1w
            XMenu_All.Visible = True 'workaround 1w
        Else
            ContextG_All.Visible = False 'workaround 1w
            XMenu_All.Visible = False 'workaround 1w
        End If

        ' With f7_chkTrashNO set, both "delete to trash" entries are hidden, leaving only plain
        ' delete.
        If Grund.ASet.f7_chkTrashNO = True Then
            XMenu_Delete_Trash.Visible = False
            ContextG_GRP_Delete_Trash.Visible = False
        Else
            XMenu_Delete_Trash.Visible = True
            ContextG_GRP_Delete_Trash.Visible = True
        End If

        ' Menu_FileOGT gets AtGrpList = True, so it takes the group-list branch and hides the
        ' record navigation and file buttons on the sheet.
        If Grund.Schreibschutz = True Then
            Menu_Schreibschutz()
        Else
            Menu_FileOGT(True)
        End If
    End Sub

    ''' <summary>
    ''' Prepares the menus for a single selected record. DATA(Grund.DataIndex) is read without a
    ''' range check, so Grund.DataIndex must point at an existing record before this is called. The
    ''' group panel is hidden and sent behind the record view.
    ''' </summary>
    Private Sub Menu_File()
        PanelGRP.Visible = False
        PanelGRP.SendToBack()

        If Grund.DataSumme < Grund.DataMax Then ' nur wenn noch Platz vorhanden für neuem Datensatz
            Menu_New.Enabled = True
            SymbolNew.Enabled = True
            XMenu_New.Enabled = True
            ContextG_New.Enabled = True
        Else
            Menu_New.Enabled = False
            SymbolNew.Enabled = False
            XMenu_New.Enabled = False
            ContextG_New.Enabled = False
        End If
        Menu_Edit.Enabled = True
        Menu_Copy.Enabled = True
        Menu_Import.Enabled = True
        Menu_CopyZ.Enabled = True
        Menu_Move.Enabled = True

        XMenu_Edit.Enabled = True
        XMenu_Move.Enabled = True

        SymbolGrpPrint.Visible = False
        SymbolBlatt_GrpLeg.Visible = False 'GruppenTastensymbol in Blatt ausblenden
        SymbolBlatt_File.Enabled = True
        ' The remark button is always hidden when f7_chkBem is set. Otherwise it is visible only
        ' when the current record's Bemerkung is not empty.
        If Grund.ASet.f7_chkBem = True Then SymbolBlatt_Bem.Visible = False Else If _
            DATA(Grund.DataIndex).Bemerkung <> "" Then SymbolBlatt_Bem.Visible = True Else SymbolBlatt_Bem.Visible =
            False

        If Grund.ASet.f7_chkTrashNO = True Then
            XMenu_Delete_Trash.Visible = False
            ContextG_GRP_Delete_Trash.Visible = False
        Else
            XMenu_Delete_Trash.Visible = True
            ContextG_GRP_Delete_Trash.Visible = True
        End If

        ' Here the trash test uses the record's own GRA path, not the tree selection. A record
        ' stored in "Papierkorb\..." can still be edited and moved, but it cannot be copied,
        ' deleted, renamed or used as the basis for a new record.
        If Grund.DATA(Grund.DataIndex).GRA.StartsWith("Papierkorb\") Then 'im Papierkorb ? dann bestimmte Funktionen sperren
            Menu_New.Enabled = False
            Menu_Delete.Enabled = False
            Menu_Rename.Enabled = False
            Menu_Copy.Enabled = False
            SymbolNew.Enabled = False
            XMenu_New.Enabled = False
            XMenu_Delete.Enabled = False
            XMenu_Delete_Trash.Enabled = False
            XMenu_Rename.Enabled = False

            ContextG_New.Enabled = False

        Else
            Menu_Delete.Enabled = True
            Menu_Rename.Enabled = True
            XMenu_Delete.Enabled = True
            XMenu_Delete_Trash.Enabled = True
            XMenu_Rename.Enabled = True
        End If
        If Grund.ASet.f7_chkMenu = False And
            Grund.ASet.f7_chkSymbol = False And
            Grund.ASet.f7_chkBlatt = False Then
            ContextG_All.Visible = True 'workaround 1w
            XMenu_All.Visible = True 'workaround 1w
        Else
            ContextG_All.Visible = False  'workaround 1w
            XMenu_All.Visible = False  'workaround 1w
        End If

        If Grund.Schreibschutz = True Then
            Menu_Schreibschutz()
        Else
            ' Called without an argument, so AtGrpList is False and the full record toolbar with
            ' navigation is shown.
            Menu_FileOGT()
        End If
    End Sub

    ''' <summary>
    ''' Sets the per-record actions. It first resets the link, Google, PlusCode and favourite items
    ''' to hidden or disabled, then turns them back on only when a valid record is selected. With no
    ''' record, they stay off and only Menu_Details and the favourite buttons keep their new state.
    ''' </summary>
    Private Sub Menu_FileOGT(Optional AtGrpList As Boolean = False)
        'Mne_OGT = Ohne Grupen Text
        Menu_Details.Visible = True
        BMenu_LNK.Enabled = False
        XMenu_Lnk.Enabled = False
        SymbolBlatt_Lnk.Visible = False
        SymbolBlatt_Google.Visible = False
        SymbolBlatt_GooglePlusCode.Visible = False
        SymbolBlatt_SepT4.Visible = False
        Menu_FavAddFile.Visible = False
        Contx_FavAdd.Visible = False
        If Grund.ASet.f7_FavView = True Then SymbolBlatt_Fav.Visible = True Else SymbolBlatt_Fav.Visible = False
        SymbolBlatt_KurzFav.Visible = True

        ' Valid record indices run from 1 to DataSumme, as the print loop below also assumes. An
        ' index of 0 means no record is selected and skips the whole block.
        If Grund.DataIndex > 0 And Grund.DataIndex <= Grund.DataSumme Then 'und vorhandene Datensätze ?
            If Grund.Schreibschutz = False Then
                Symbol.Visible = Grund.ASet.f7_chkSymbol
                SymbolBlatt.Visible = Grund.ASet.f7_chkBlatt
            Else
                Symbol.Visible = False
                SymbolBlatt.Visible = False
            End If

            PanelToolV.Visible = Grund.ASet.f7_chkFilter
            Menu_Details.Enabled = True
            ' The link items depend on a file named adrlon.exe in the program folder. The path is
            ' built by plain concatenation, so ExeFolder must already end with a path separator.
            If File.Exists(Grund.ExeFolder & "adrlon.exe") Then
                BMenu_LNK.Enabled = True
                XMenu_Lnk.Enabled = True
                SymbolBlatt_Lnk.Visible = True
            Else
                BMenu_LNK.Enabled = False
                XMenu_Lnk.Enabled = False
                SymbolBlatt_Lnk.Visible = False
            End If
            SymbolBlatt_Google.Visible = True
            ' The PlusCode button was hidden at the top of this method and is shown again only
            ' when the record has a PlusCode.
            If DATA(Grund.DataIndex).PlusCode <> "" Then SymbolBlatt_GooglePlusCode.Visible = True
            SymbolBlatt_SepT4.Visible = True

            ' The "add favourite" items are offered only when the record's BEZ is not already a
            ' favourite, so the same entry cannot be added twice from here.
            If Fav_Exists(Grund.DATA(Grund.DataIndex).BEZ) = True Then
                Menu_FavAddFile.Visible = False
                Contx_FavAdd.Visible = False
            Else
                Menu_FavAddFile.Visible = True
                Contx_FavAdd.Visible = True
            End If

            ' The folder items start hidden and are shown only when the record has a folder path
            ' and that directory exists on disk now. A stored path whose directory has been
            ' deleted leaves them hidden.
            Menu_Ordner.Visible = False
            BMenu_Ordner.Enabled = False
            SymbolBlatt_Ordner.Visible = False
            XMenu_Ordner.Enabled = False
            If DATA(Grund.DataIndex).DatOrdner <> "" Then
                If Grund.DataPortable Then
                    ' In portable mode every "Portable:\" in the stored path is replaced by
                    ' DataPortableLnk, case-sensitively. Example: "Portable:\Docs\Smith" with
                    ' DataPortableLnk "E:\normeto\" becomes "E:\normeto\Docs\Smith".
                    Dim vx As String = Replace(DATA(Grund.DataIndex).DatOrdner, "Portable:\", Grund.DataPortableLnk)
                    If Directory.Exists(vx) Then
                        Menu_Ordner.Visible = True
                        BMenu_Ordner.Enabled = True
                        SymbolBlatt_Ordner.Visible = True
                        XMenu_Ordner.Enabled = True
                    End If
                Else
                    If Directory.Exists(DATA(Grund.DataIndex).DatOrdner) Then
                        Menu_Ordner.Visible = True
                        BMenu_Ordner.Enabled = True
                        SymbolBlatt_Ordner.Visible = True
                        XMenu_Ordner.Enabled = True
                    End If
                End If
            End If

            ' The Google items need a non-empty Wohnort. Both Visible and Enabled are set in each
            ' branch, so the state does not depend on an earlier call.
            If DATA(Grund.DataIndex).Wohnort <> "" And Grund.DataSumme > 0 Then
                Menu_Google.Visible = True
                BMenu_Google.Enabled = True
                SymbolBlatt_Google.Visible = True
                XMenu_Google.Enabled = True
                Menu_Google.Enabled = True
                BMenu_Google.Enabled = True
                SymbolBlatt_Google.Enabled = True
                XMenu_Google.Enabled = True
            Else
                Menu_Google.Visible = False
                BMenu_Google.Enabled = False
                SymbolBlatt_Google.Visible = False
                XMenu_Google.Enabled = False
                Menu_Google.Enabled = False
                BMenu_Google.Enabled = False
                SymbolBlatt_Google.Enabled = False
                XMenu_Google.Enabled = False
            End If

            'BMenu_TelFind
            If DATA(Grund.DataIndex).Nachname <> "" And DATA(Grund.DataIndex).Wohnort <> "" Then
                BMenu_TelFind.Enabled = True
            Else
                BMenu_TelFind.Enabled = False
            End If

            ' BMenu_Tel starts disabled and is enabled only when Grund.DataTag names a phone slot
            ' ("pTANZ1" to "pTANZ10") or a mail slot ("gTANZ1" to "gTANZ10") that exists on this
            ' record and passes Intern_TelCheck.
            BMenu_Tel.Enabled = False
            Select Case Grund.DataTag
                Case "pTANZ1", "pTANZ2", "pTANZ3", "pTANZ4", "pTANZ5", "pTANZ6", "pTANZ7", "pTANZ8", "pTANZ9", "pTANZ10" 'phone
                    ' The slot number is the tag with its prefix removed; for example, "pTANZ3"
                    ' gives 3. It is then checked against the record's pTANZ count, so "pTANZ7" on
                    ' a record with 3 phone entries leaves the button disabled instead of reading
                    ' a missing entry.
                    Dim idx As Integer = CInt(Replace(Grund.DataTag, "pTANZ", ""))
                    If idx > 0 And idx <= DATA(Grund.DataIndex).pTANZ Then
                        If Intern_TelCheck(DATA(Grund.DataIndex).pPTelefon(idx).Whois) = True Then BMenu_Tel.Enabled = True
                    End If
                Case "gTANZ1", "gTANZ2", "gTANZ3", "gTANZ4", "gTANZ5", "gTANZ6", "gTANZ7", "gTANZ8", "gTANZ9", "gTANZ10" 'mail
                    Dim idx As Integer = CInt(Replace(Grund.DataTag, "gTANZ", ""))
                    If idx > 0 And idx <= DATA(Grund.DataIndex).gTANZ Then
                        If Intern_TelCheck(DATA(Grund.DataIndex).gGTelefon(idx).Whois) = True _
                        Then BMenu_Tel.Enabled = True
                    End If
                Case Else
                    BMenu_Tel.Enabled = False
            End Select

            SymbolBlatt.Enabled = True
            BMenu.Enabled = True

            ' The group-list view hides the file, copy, print, favourite and navigation buttons.
            ' The record view shows them and refreshes the favourite button through Fav_SetBlatt.
            If AtGrpList Then '2. Aufruf bei GruppenListe 1 !!! bei CLICK in Gruppen
                SymbolBlatt_SepT2.Visible = False
                SymbolBlatt_SepT4.Visible = True
                SymbolBlatt_SepT6.Visible = False
                SymbolBlatt_SepT7.Visible = False
                SymbolBlatt_File.Visible = False
                SymbolBlatt_CopyAll.Visible = False
                SymbolBlatt_IsFav.Visible = False
                SymbolBlatt_Print.Visible = False
                SymbolBlatt_GoBack.Visible = False
                SymbolBlatt_GoLast.Visible = False
                SymbolBlatt_GoNext.Visible = False
                SymbolBlatt_GoFolder.Visible = False

                Menu_SepID.Visible = False
                Menu_NextID.Visible = False
                Menu_BackID.Visible = False
                BMenu_GoFolder.Visible = False

            Else '1. Standart ohne Gruppen !!! bei FILE-Backup-SAD - Systeme !
                SymbolBlatt_SepT2.Visible = True
                SymbolBlatt_SepT4.Visible = True
                SymbolBlatt_SepT6.Visible = True
                SymbolBlatt_SepT7.Visible = True
                SymbolBlatt_File.Visible = True
                SymbolBlatt_File.Enabled = True
                SymbolBlatt_CopyAll.Visible = True
                Fav_SetBlatt(Grund.DataIndex)
                SymbolBlatt_Print.Visible = True
                SymbolBlatt_GoBack.Visible = True
                SymbolBlatt_GoNext.Visible = True

                ' The "go to last" button and its separator are shown only when ContextZ02 holds
                ' real text, meaning neither empty nor "#".
                If ContextZ02.Text <> "#" And ContextZ02.Text <> "" Then
                    SymbolBlatt_GoLast.Visible = True
                    SymbolBlatt_SepT6.Visible = True
                Else
                    SymbolBlatt_GoLast.Visible = False
                    SymbolBlatt_SepT6.Visible = False
                End If
                Menu_SepID.Visible = True
                Menu_NextID.Visible = True
                Menu_BackID.Visible = True
                If Grund.DataPortable Then
                    BMenu_GoFolder.Visible = True
                    SymbolBlatt_GoFolder.Visible = True
                Else
                    BMenu_GoFolder.Visible = True
                    SymbolBlatt_GoFolder.Visible = True
                End If
            End If 'from Treeview FILE
            ' Intern_Menu_SymboleNav is called in both branches, after the visibility settings
            ' above.
            Intern_Menu_SymboleNav()
        End If 'Ds vorhanden
    End Sub

    ''' <summary>
    ''' Applies the Schreibschutz layout on top of whatever the caller set: it hides editing,
    ''' saving, settings, backup, import, export and group items, and leaves viewing and navigation
    ''' available. It also removes the context menus from PictureSTA and ListCal and puts the
    ''' write-protection tooltip on the main display controls.
    ''' </summary>
    Private Sub Menu_Schreibschutz()
        PanelA.Visible = False
        PanelB.Visible = False
        Menu_Login_Open.Visible = False
        Menu_Login_Open.Enabled = False
        Menu_Login_Top.Visible = False

        XMenu_Fav.Enabled = False
        BMenu_Fav.Enabled = False
        XMenu_Export.Visible = False
        Menu_Copy.Visible = False
        XMenu_Copy.Visible = False
        PicL.Visible = False
        Menu_Backup.Visible = False
        Menu_PassGen.Visible = False
        MenuSep41.Visible = False
        Menu_Ordner.Visible = False
        Menu_Google.Visible = False
        Menu_Print.Visible = False
        Menu_DetailsDB.Visible = False
        Menu_History.Visible = False
        Menu_Taste.Visible = False
        Menu_Typ.Visible = False
        Menu_Modus.Visible = False
        Menu_Wartung.Visible = False
        Menu_New.Visible = False
        Menu_Copy.Visible = False
        Menu_Edit.Visible = False
        Menu_Delete.Visible = False
        Menu_Move.Visible = False
        Menu_Rename.Visible = False
        Menu_Save.Visible = False
        Menu_EditDatabaseFolder.Visible = False
        Menu_Settings.Visible = False
        Menu_GeburtShow.Visible = False
        Menu_NormetoSetOpen.Visible = False
        Menu_NormetoSetSave.Visible = False
        Menu_NormetoRefresh.Visible = False
        Menu_Restore.Visible = False
        Menu_Export.Visible = True
        Menu_Import.Visible = False
        Menu_Empty.Visible = False
        Menu_Data.Visible = False
        Menu_Back.Visible = False
        Menu_Aktuell.Visible = False
        Menu_Win.Visible = False
        MenuSep20.Visible = False
        Menu_KeySep.Visible = False
        Menu_KeyReg.Visible = False
        MenuSep1.Visible = False
        MenuSep2.Visible = False
        MenuSep4.Visible = False
        Menu_SepID.Visible = False
        MenuSep13.Visible = False
        MenuSep16.Visible = False
        MenuSep17.Visible = False
        MenuSep21.Visible = False
        MenuSep24.Visible = False
        MenuSep32.Visible = False
        Menu_Export.Visible = False
        Menu_Spende_Right.Visible = False
        Menu_Flip.Visible = False
        BMenu_Edit.Visible = False
        BMenu_CSV.Visible = False
        BMenu_Screenshot.Visible = False
        Menu_Key.Visible = False
        MenuSep2.Visible = False
        MenuSep10.Visible = False
        Menu_Cal.Visible = False
        Menu_LNK.Visible = False
        Menu_Details.Visible = False
        MenuDatenbank.Visible = False
        Menu_HelpMore.Visible = False
        MenuSep24.Visible = False
        MenuSep26.Visible = False
        BMenu_PlusCode.Enabled = False
        XMenu_Ordner.Enabled = False
        XMenu_Google.Enabled = False
        XMenu_New.Visible = False
        XMenu_All.Visible = False
        XMenu_Edit.Visible = False
        XMenu_Delete.Visible = False
        XMenu_Delete_Trash.Visible = False
        XMenu_Move.Visible = False
        XMenu_Rename.Visible = False
        XMenu_Save.Visible = False
        XMenu_Setting.Visible = False
        XMenuSep1.Visible = False
        XMenuSep2.Visible = False
        XMenuSep3.Visible = False
        XMenuSep4.Visible = False
        XMenuSep8.Visible = False
        Menu_GRP.Visible = False

        ContextG_New.Visible = False
        ContextG_All.Visible = False
        ContextG_GRP_New.Visible = False
        ContextG_GRP_Delete.Visible = False
        ContextG_GRP_Delete_Trash.Visible = False
        ContextG_GRP_Rename.Visible = False
        ContextG_GRP_Move.Visible = False
        ContextG_GRP_Print.Visible = False
        ContextG_GRP_Color.Visible = False
        ContextG_STA_Color.Visible = False
        ContextG_Empty.Visible = False
        ContextG_Sep1.Visible = False
        ContextG_Sep11.Visible = False
        ContextG_Sep2.Visible = False
        ContextG_Sep3.Visible = False

        SymbolNew.Enabled = False
        SymbolSettings.Enabled = False
        SymbolSave.Visible = False
        SymbolSettings.Visible = False
        SymbolBlatt_File.Enabled = True
        BMenu_GoFolder.Visible = True
        SymbolBlatt_GoFolder.Visible = True
        BMenu_Sep0E.Visible = False
        SymbolBlatt_GrpLeg.Visible = False

        SymbolGrpPrint.Visible = False
        Menu_Restore.Visible = False
        Menu_Restore.Enabled = False
        Menu_Wartung.Visible = False
        ContextG_STA_ColorSep.Visible = False
        ToolTippN.SetToolTip(TextAdress, ("Die Datenbank ist schreibgeschützt!"))
        ToolTippN.SetToolTip(ListFile, ("Die Datenbank ist schreibgeschützt!"))
        ToolTippN.SetToolTip(InfoBox, ("Die Datenbank ist schreibgeschützt!"))
        ToolTippN.SetToolTip(FotoBox, ("Die Datenbank ist schreibgeschützt!"))
        ToolTippN.SetToolTip(FotoBig, ("Die Datenbank ist schreibgeschützt!"))
        PictureSTA.ContextMenuStrip = Nothing
        ListCal.ContextMenu = Nothing


        SymbolBlatt.Visible = False
        ' The splitter colour argument is 1 when records exist and 0 when the database is empty.
        If Grund.DataSumme > 0 Then Set_SplitterColor_WhiteOrDark(1) Else Set_SplitterColor_WhiteOrDark(0)
    End Sub

    ''' <summary>
    ''' The login items start hidden and disabled. They are shown and enabled only when there is at
    ''' least one record and either f7_SafeAll is set or Grund.SecurePP exists, so an empty database
    ''' never offers them.
    ''' </summary>
    Private Sub Safe_Menu()

        Menu_Login_Open.Visible = False
        Menu_Login_Open.Enabled = False
        Menu_Login_Top.Visible = False
        If Grund.DataSumme > 0 Then
            If Grund.ASet.f7_SafeAll = True Then
                Menu_Login_Open.Visible = True
                Menu_Login_Open.Enabled = True
                Menu_Login_Top.Visible = True
            Else
                If Grund.SecurePP IsNot Nothing Then
                    Menu_Login_Open.Visible = True
                    Menu_Login_Open.Enabled = True
                    Menu_Login_Top.Visible = True
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Data-changing handlers check Grund.Schreibschutz again themselves, so the action is skipped
    ''' under write protection even if the item is reached while still enabled.
    ''' </summary>
    Private Sub Menu_New_Click(sender As Object, e As EventArgs) Handles Menu_New.Click
        If Grund.Schreibschutz = False Then
            Intern_New()
        End If
    End Sub

    Private Sub Menu_Copy_Click(sender As Object, e As EventArgs) Handles Menu_Copy.Click
        If Grund.Schreibschutz = False Then
            Intern_Copy()
        End If
    End Sub
    Private Sub Menu_Edit_Click(sender As Object, e As EventArgs) Handles Menu_Edit.Click
        If Grund.Schreibschutz = False Then
            Intern_Edit_Menu()
        End If
    End Sub

    ''' <summary>
    ''' Copying to the clipboard has no Schreibschutz check here, because it does not change data.
    ''' </summary>
    Private Sub Menu_CopyZ_Click(sender As Object, e As EventArgs) Handles Menu_CopyZ.Click
        CopyAllClipboard()
    End Sub

    Private Sub Menu_Delete_Click(sender As Object, e As EventArgs) Handles Menu_Delete.Click
        If Grund.Schreibschutz = False Then
            Intern_Delete(False)
        End If
    End Sub

    Private Sub Menu_NextID_Click(sender As Object, e As EventArgs) Handles Menu_NextID.Click
        Intern_Menu_DataNext()
    End Sub

    Private Sub Menu_BackID_Click(sender As Object, e As EventArgs) Handles Menu_BackID.Click
        Intern_Menu_DataBack()
    End Sub

    Private Sub Menu_Move_Click(sender As Object, e As EventArgs) Handles Menu_Move.Click
        If Grund.Schreibschutz = False Then
            Intern_Move()
        End If
    End Sub

    Private Sub Menu_Rename_Click(sender As Object, e As EventArgs) Handles Menu_Rename.Click
        If Grund.Schreibschutz = False Then
            Intern_Rename()
        End If
    End Sub

    Private Sub Menu_Details_Click(sender As Object, e As EventArgs) Handles Menu_Details.Click
        Intern_Details_File()
    End Sub

    Private Sub Menu_Google_Click(sender As Object, e As EventArgs) Handles Menu_Google.Click
        Intern_Google()
    End Sub

    Private Sub Menu_Ordner_Click(sender As Object, e As EventArgs) Handles Menu_Ordner.Click
        Intern_Ordner()
    End Sub

    ''' <summary>
    ''' Neustart is set to False before Close() starts the form's closing sequence.
    ''' </summary>
    Private Sub Menu_Close_Click(sender As Object, e As EventArgs) Handles Menu_Close.Click
        Neustart = False
        Close()
    End Sub

    Private Sub Menu_GRP_New_Click(sender As Object, e As EventArgs) Handles Menu_GRP_New.Click
        Intern_GRP_New()
    End Sub

    Private Sub Menu_GRP_Rename_Click(sender As Object, e As EventArgs) Handles Menu_GRP_Rename.Click
        Intern_GRP_Rename("")
    End Sub

    Private Sub Menu_GRP_Move_Click(sender As Object, e As EventArgs) Handles Menu_GRP_Move.Click
        Intern_GRP_Move()
    End Sub

    Private Sub Menu_GRP_Print_Click(sender As Object, e As EventArgs) Handles Menu_GRP_Print.Click
        Intern_PrintListGrpAll()
    End Sub

    Private Sub Menu_GRP_Delete_Click(sender As Object, e As EventArgs) Handles Menu_GRP_Delete.Click
        Intern_GRP_Delete(False)
    End Sub

    ''' <summary>
    ''' Printing the whole database marks every record from 1 to DataSumme and then calls
    ''' Intern_Print(2). The marks are not cleared here, so they remain set after printing.
    ''' </summary>
    Private Sub Menu_Print_Click(sender As Object, e As EventArgs) Handles Menu_Print.Click
        If Grund.DataSumme > 0 And (Grund.Schreibschutz = False) Then
            Dim ix As Integer
            For ix = 1 To Grund.DataSumme
                DATA(ix).MARK = True
            Next
            Intern_Print(2)
        End If
    End Sub

    Private Sub Menu_Open_Click(sender As Object, e As EventArgs) Handles Menu_Open.Click
        Intern_OpenDB()
    End Sub

    Private Sub Menu_Save_Click(sender As Object, e As EventArgs) Handles Menu_Save.Click
        Intern_Save()
    End Sub

    Private Sub Menu_Backup_Click(sender As Object, e As EventArgs) Handles Menu_Backup.Click
        DataBase_Backup(True, False)
    End Sub

    Private Sub Menu_Refresh_Click(sender As Object, e As EventArgs) Handles Menu_Refresh.Click
        Intern_Refresh()
    End Sub

    Private Sub Menu_Replace_Click(sender As Object, e As EventArgs) Handles Menu_Replace.Click
        Intern_Replace()
    End Sub

    Private Sub Menu_Restore_Click(sender As Object, e As EventArgs) Handles Menu_Restore.Click
        If Grund.Schreibschutz = False Then
            Database_RestoreDialog(False, True)
        End If
    End Sub

    Private Sub Menu_Portable_Click(sender As Object, e As EventArgs) Handles Menu_Portable.Click
        ' The wait cursor is shown while Intern_Make_Portable runs and is reset to the default
        ' afterwards.
        Cursor = Cursors.WaitCursor
        Intern_Make_Portable()
        Cursor = Cursors.Default
    End Sub

    Private Sub Menu_DetailsDB_Click(sender As Object, e As EventArgs) Handles Menu_DetailsDB.Click
        If Grund.Schreibschutz = False Then
            Intern_Details_Base()
        End If
    End Sub

    Private Sub Menu_LNK_Click(sender As Object, e As EventArgs) Handles Menu_LNK.Click
        If Grund.Schreibschutz = False Then
            Intern_LNK(2)
        End If
    End Sub


    Private Sub Menu_EditDatabaseFolder_Click(sender As Object, e As EventArgs) _
        Handles Menu_EditDatabaseFolder.Click
        If Grund.Schreibschutz = False Then
            Intern_DataBaseFolder()
        End If
    End Sub

    Private Sub Menu_Import_Click(sender As Object, e As EventArgs) Handles Menu_Import.Click
        If Grund.Schreibschutz = False Then
            Intern_Import(False)
        End If
    End Sub

    ''' <summary>
    ''' The export handlers differ only in the numeric format argument passed to Intern_Export.
    ''' </summary>
    Private Sub Menu_ExportAd3_Click(sender As Object, e As EventArgs) Handles Menu_ExportAd3.Click
        If Grund.Schreibschutz = False Then
            Intern_Export(1)
        End If
    End Sub

    Private Sub Menu_ExportCsv_Click(sender As Object, e As EventArgs) Handles Menu_ExportCsv.Click
        If Grund.Schreibschutz = False Then
            Intern_Export(2)
        End If
    End Sub

    Private Sub Menu_ExportVcf_Click(sender As Object, e As EventArgs) Handles Menu_ExportVcf.Click
        If Grund.Schreibschutz = False Then
            Intern_Export(6)
        End If
    End Sub

    Private Sub Menu_ExportImage_Click(sender As Object, e As EventArgs) Handles Menu_ExportImage.Click
        If Grund.Schreibschutz = False Then
            Intern_Export(8)
        End If
    End Sub

    ''' <summary>
    ''' Birthday_ShowTime is called with False here.
    ''' </summary>
    Private Sub Menu_Geburt_Click(sender As Object, e As EventArgs) Handles Menu_Geburt.Click
        Birthday_ShowTime(False)
    End Sub

End Class
