' Sets the visibility, enabled state, captions and images of the form's main menu, context menus
' and toolbar symbols from the current data and settings, and highlights a search hit in the
' detail view. Menu_Set is the central routine: it reads the ASet settings and the shared fields
' DataSumme, DataIndex, DataPortable, Schreibschutz and ConnectINet_Status, then hands off to
' Menu_Trash, Menu_NoIndex, Menu_OFF and other routines, so those fields must be current before it
' runs. Menu_ON and Menu_OFF show or hide the menu set in bulk, and Menu_Root puts the group menus
' into the state for the root node. Several routines use On Error Resume Next, so a failing step
' is skipped and the following steps still run.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.ComponentModel.Design.ObjectSelectorEditor
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TaskBar
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.StartPanel
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chooses the target control from TFeld. Address fields search TextAdress case-insensitively
    ''' and select the first hit, "Bemerkung" selects the whole InfoBox when TData occurs in it, and
    ''' any other name is resolved to a ListFile item tag. Example: TData "Main" found by InStr at
    ''' position 5 gives SelectionStart 4 and SelectionLength 4.
    ''' </summary>
    Private Sub MarkSearch_Form99(ByVal TData As String, ByVal TFeld As String)
        ' With Resume Next, a non-numeric suffix such as "pMobil|x" makes CInt fail silently, so
        ' Num stays 0 and the lookup falls back to the text before "|".
        On Error Resume Next

        Dim Pos As Integer
        Select Case TFeld
            Case "Nachname", "Vorname", "Anrede", "Ortsteil", "StraßeNr", "PLZ_Wohnort", "Wohnort", "Region"
                ' InStr is 1-based and returns 0 when nothing is found, so a hit is converted to
                ' the zero-based SelectionStart by subtracting 1.
                Pos = InStr(TextAdress.Text, TData, CompareMethod.Text)
                If Pos > 0 Then
                    TextAdress.SelectionStart = Pos - 1
                    TextAdress.SelectionLength = TData.Length
                    TextAdress.Select()
                End If

            Case "Bemerkung"
                Pos = InStr(InfoBox.Text, TData, CompareMethod.Text)
                If Pos > 0 Then
                    ' Unlike the address case, the whole InfoBox text is selected rather than only
                    ' the matching part.
                    InfoBox.SelectionStart = 0
                    InfoBox.SelectionLength = InfoBox.TextLength
                    InfoBox.Select()
                End If

            Case Else
                ' TFeld may have the form "name|number". Example "gEmail|2": ZPos is 7, Qfeld
                ' becomes "gEmail", Num becomes 2, and the tag searched for is "gEANZ2".
                Dim ZPos = InStr(TFeld, "|", CompareMethod.Text)
                Dim Num As Integer

                Dim Qfeld, Zfeld As String

                If ZPos > 0 Then
                    Qfeld = TFeld.Substring(0, ZPos - 1)
                    Num = CInt(TFeld.Substring(ZPos, TFeld.Length - ZPos))
                    ' When Num is 0 or negative, Qfeld keeps the part before "|" unchanged and is
                    ' compared against the tags as it is.
                    If Num > 0 Then
                        Select Case Qfeld
                            Case "pMobil"
                                Zfeld = "pMANZ" & CStr(Num)
                            Case "pEmail"
                                Zfeld = "pEANZ" & CStr(Num)
                            Case "pWebsite"
                                Zfeld = "pWANZ" & CStr(Num)
                            Case "gTelefon"
                                Zfeld = "gTANZ" & CStr(Num)
                            Case "gMobil"
                                Zfeld = "gMANZ" & CStr(Num)
                            Case "gEmail"
                                Zfeld = "gEANZ" & CStr(Num)
                            Case "gWebsite"
                                Zfeld = "gWANZ" & CStr(Num)
                            ' Any prefix not listed, including an unknown one, maps to the "pTANZ"
                            ' tag family.
                            Case Else
                                Zfeld = "pTANZ" & CStr(Num)
                        End Select
                        Qfeld = Zfeld
                    End If
                Else
                    Qfeld = TFeld
                End If

                ' Linear scan of the list. Only the first item whose Tag text equals Qfeld is
                ' selected, focused and scrolled into view, because Exit For stops at the first
                ' match.
                For i = 0 To ListFile.Items.Count - 1
                    If CStr(ListFile.Items(i).Tag) = Qfeld Then
                        ListFile.Items(i).Selected = True
                        ListFile.Items(i).Focused = True
                        ListFile.EnsureVisible(i)
                        ListFile.Select()
                        Exit For
                    End If
                Next

        End Select

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Acts only while Form7 Is Nothing. f7_TabShow is set to "TabBkp" before Intern_Setting is
    ''' called, so the value is already in place when that routine runs; if Form7 exists, nothing
    ''' happens.
    ''' </summary>
    Sub Intern_Settings_Form99()
        If Form7 Is Nothing Then
            ASet.f7_TabShow = "TabBkp"
            Intern_Setting()
        End If
    End Sub

    ''' <summary>
    ''' Recomputes menu and toolbar state. Record-dependent items are set only when DataIndex lies
    ''' within 1..DataSumme, and MenuKurz and Menu_Schreibschutz are called last so that their
    ''' settings win over those made earlier.
    ''' </summary>
    Private Sub Menu_Set()
        On Error Resume Next

        ' The caption always offers the opposite of the current mode; the menu entry and the
        ' Menu_DayNight button receive the same image.
        If ASet.f1_DarkMode = True Then
            Menu_Modus.Text = "Hellen &Modus verwenden ..."
            Menu_Modus.Image = My.Resources.modus_d
            Menu_DayNight.ToolTipText = "Hellen Modus verwenden ..."
            Menu_DayNight.Image = My.Resources.modus_d
        Else
            Menu_Modus.Text = "Dunklen &Modus verwenden ..."
            Menu_Modus.Image = My.Resources.modus_w
            Menu_DayNight.ToolTipText = "Dunklen Modus verwenden ..."
            Menu_DayNight.Image = My.Resources.modus_w
        End If

        ' The nine status context entries take their captions from ASet.f7_Status0 through
        ' f7_Status8, so a renamed status shows up here on the next call.
        ContextS_Null.Text = ASet.f7_Status0
        ContextS_Red.Text = ASet.f7_Status1
        ContextS_Yellow.Text = ASet.f7_Status2
        ContextS_Green.Text = ASet.f7_Status3
        ContextS_Orange.Text = ASet.f7_Status4
        ContextS_Violett.Text = ASet.f7_Status5
        ContextS_Blau.Text = ASet.f7_Status6
        ContextS_Eisblau.Text = ASet.f7_Status7
        ContextS_Beige.Text = ASet.f7_Status8

        SymbolBlatt_KurzFav.Visible = True
        Menu_Print.Visible = True

        ' Menu_DayNight is shown only when XUSER is True.
        If XUSER = True Then Menu_DayNight.Visible = True Else Menu_DayNight.Visible = False

        ' Help, contact and the update indicator depend on the connection status; the update icon
        ' additionally requires f7_ChkUpdate.
        If ConnectINet_Status = True Then
            Menu_HelpMore.Visible = True
            MenuSep24.Visible = True
            Menu_Kontakt.Visible = True
            If ASet.f7_ChkUpdate = True Then
                Status1_chkUpdate.Image = My.Resources.update
                Status1_chkUpdate.Visible = True
            Else
                Status1_chkUpdate.Visible = False
            End If
        Else
            Menu_HelpMore.Visible = False
            MenuSep24.Visible = False
            Menu_Kontakt.Visible = False
            Status1_chkUpdate.Visible = False
        End If

        ' The range check keeps DATA(DataIndex) from being read for index 0 or for an index beyond
        ' DataSumme. Example: DataSumme 10 and DataIndex 11 take the Else branch.
        If DataSumme > 0 And DataIndex > 0 And DataIndex <= DataSumme Then

            ' File paths are built by plain concatenation, so ExeFolder has to end with a path
            ' separator for these checks to find the files.
            If IO.File.Exists(ExeFolder & "adrlon.exe") Then
                BMenu_LNK.Enabled = True
                XMenu_Lnk.Enabled = True
            Else
                BMenu_LNK.Enabled = False
                XMenu_Lnk.Enabled = False
            End If

            If IO.File.Exists(ExeFolder & "normeto.dll") Then
                Menu_LNK.Enabled = True
            Else
                Menu_LNK.Enabled = False
            End If

            If DATA(DataIndex).DatOrdner <> "" Then
                ToolTippN.SetToolTip(ListFile, "Ziehen Sie Dateien aus dem Explorer auf diese Liste, um die Dateien In den Ordner des Kontakts aufzunehmnen.")
            Else
                ToolTippN.SetToolTip(ListFile, "")
            End If

            If DATA(DataIndex).PlusCode <> "" Then XMenu_PlusCode.Enabled = True Else XMenu_PlusCode.Enabled = False

            If TreeLinks > 0 Then KurzLnk.Visible = True Else KurzLnk.Visible = False

            ' When f7_chkBem is True the remark symbol is always hidden; otherwise it is shown
            ' only for a record whose Bemerkung is not empty.
            If ASet.f7_chkBem = True Then
                SymbolBlatt_Bem.Visible = False
            Else
                If DATA(DataIndex).Bemerkung <> "" Then
                    SymbolBlatt_Bem.Visible = True
                Else
                    SymbolBlatt_Bem.Visible = False
                End If
            End If

        Else
            ' Without a valid record, the link, PlusCode, shortcut and remark items are switched
            ' off and the drag-and-drop tooltip is cleared.
            BMenu_LNK.Enabled = False
            XMenu_Lnk.Enabled = False
            XMenu_PlusCode.Enabled = False
            KurzLnk.Visible = False
            SymbolBlatt_Bem.Visible = False
            ToolTippN.SetToolTip(ListFile, "")
        End If

        ' The delete setting switches captions and icons between plain deletion and moving to
        ' "Papierkorb"; with f7_chkTrashNO set, the move-to-trash entries are disabled.
        If ASet.f7_chkTrashNO = True Then
            Menu_GRP_Delete.Text = "&Löschen"
            Menu_Delete.Text = "&Löschen"
            Menu_GRP_Delete.Image = My.Resources.delete_16
            ContextG_GRP_Delete.Image = My.Resources.delete_16
            XMenu_Delete_Trash.Enabled = False
            ContextG_GRP_Delete_Trash.Enabled = False
        Else
            Menu_GRP_Delete.Text = "In den &Papierkorb verschieben"
            Menu_Delete.Text = "In den &Papierkorb verschieben"
            If ASet.f1_DarkMode = True Then
                Menu_Delete.Image = My.Resources.trash_del_dark
                Menu_GRP_Delete.Image = My.Resources.trash_del_dark
                ContextG_GRP_Delete_Trash.Image = My.Resources.trash_del_dark
            Else
                Menu_Delete.Image = My.Resources.trash_del_white
                Menu_GRP_Delete.Image = My.Resources.trash_del_white
                ContextG_GRP_Delete_Trash.Image = My.Resources.trash_del_white
            End If
            XMenu_Delete_Trash.Enabled = True
            ContextG_GRP_Delete_Trash.Enabled = True
        End If

        ' MenuFav is visible only when f7_chkBlatt is False and f7_FavView is True.
        If ASet.f7_chkBlatt = False Then
            If ASet.f7_FavView = True Then MenuFav.Visible = True Else MenuFav.Visible = False
        Else
            MenuFav.Visible = False
        End If

        If DataSumme > 0 Then
            ' Both branches set the same captions. Only the database-folder entry and MenuSep10
            ' differ, and Menu_Back hidden here is set again from the backup-folder check below.
            If DataPortable = True Then
                Menu_Save.Text = "&Speichern"
                XMenu_Save.Text = "&Speichern"
                SymbolSave.Text = "Speichern"
                MenuSep13.Visible = True
                Menu_EditDatabaseFolder.Visible = False
                MenuSep10.Visible = False
            Else
                Menu_Save.Text = "&Speichern"
                XMenu_Save.Text = "&Speichern"
                SymbolSave.Text = "Speichern"
                Menu_Back.Visible = False
                MenuSep13.Visible = True
                Menu_EditDatabaseFolder.Visible = True
                MenuSep10.Visible = True
            End If
            Menu_NormetoSetOpen.Visible = True
            Menu_NormetoSetSave.Visible = True
            Menu_NormetoRefresh.Visible = True
            Status1_BackNO.Visible = ASet.f7_BackNO
            ' With f7_BackNO set, restore is hidden, and maintenance stays visible only outside
            ' portable mode; without it, restore and maintenance are always shown.
            If ASet.f7_BackNO = True Then
                Menu_Restore.Visible = False
                Menu_Restore.Enabled = False
                If DataPortable = True Then
                    Menu_Wartung.Visible = False
                    MenuSep32.Visible = False
                Else
                    Menu_Wartung.Visible = True
                    MenuSep32.Visible = True
                End If
            Else
                If DataPortable = True Then
                    Menu_Restore.Visible = True
                    Menu_Restore.Enabled = True
                Else
                    Menu_Restore.Visible = True
                    Menu_Restore.Enabled = True
                End If
                MenuSep32.Visible = True
                Menu_Wartung.Visible = True
            End If
            ' Backup entries depend on the folder existing at call time, which overrides the
            ' earlier Menu_Back setting.
            If Directory.Exists(ASet.f7_BackupFolder) = True Then
                Menu_Back.Visible = True
                Menu_Backup.Visible = True
            Else
                Menu_Back.Visible = False
                Menu_Backup.Visible = False
            End If
            Status1_Info.Text = ""
            Menu_Move.Enabled = True
            XMenu_Move.Enabled = True
            Menu_Save.Enabled = True
            Menu_Refresh.Visible = True
            Menu_Settings.Enabled = True
            Menu_Export.Enabled = True
            Menu_Geburt.Enabled = True
            Menu_GeburtShow.Enabled = True
            Menu_NormetoSetOpen.Enabled = True
            Menu_NormetoSetSave.Enabled = True
            Menu_NormetoRefresh.Enabled = True
            MenuFav.Enabled = True
            SymbolBlatt_Fav.Enabled = True
            Menu_DetailsDB.Visible = True
            Menu_Cal.Visible = True
            ' The add-favourite entries are hidden when Fav_Exists reports the current record's
            ' BEZ as already present.
            If Fav_Exists(DATA(DataIndex).BEZ) = True Then
                Menu_FavAddFile.Visible = False
                Contx_FavAdd.Visible = False
            Else
                Menu_FavAddFile.Visible = True
                Contx_FavAdd.Visible = True
            End If

            SymbolSave.Enabled = True
            SymbolSettings.Enabled = True
            SymbolGeb.Enabled = True
            XMenu_Save.Enabled = True
            XMenu_Setting.Enabled = True
            XMenu_Geburt.Enabled = True
            Kurz.Enabled = True

            ' Trash and recent-list state are refreshed before the record-specific checks below.
            Menu_Trash()

            Zuletzt_SET()

            SymbolSearch.Enabled = True

            ' Index 0 means no record is selected, so Menu_NoIndex disables every command that
            ' needs one.
            If DataIndex = 0 Then
                Menu_NoIndex()
            Else
                Menu_Edit.Enabled = True
                Menu_CopyZ.Enabled = True
                Menu_Details.Enabled = True

                BMenu_Copy.Enabled = True
                BMenu_CopyFormat.Enabled = True

                Menu_Move.Enabled = True
                XMenu_Move.Enabled = True

                XMenu_Edit.Enabled = True

                ' Records whose GRA starts with "Papierkorb\" cannot be created, copied, deleted
                ' or renamed from the menus.
                If DATA(DataIndex).GRA.StartsWith("Papierkorb\") = True Then
                    Menu_New.Enabled = False
                    SymbolNew.Enabled = False
                    ContextG_New.Enabled = False
                    XMenu_New.Enabled = False
                    Menu_Copy.Enabled = False
                    Menu_Delete.Enabled = False
                    Menu_Rename.Enabled = False
                    XMenu_Delete.Enabled = False
                    XMenu_Delete_Trash.Enabled = False
                    XMenu_Rename.Enabled = False

                Else
                    ' Capacity check. Example: with DataMax 500 and DataSumme 500, New, Copy and
                    ' Import are disabled.
                    If DataSumme < DataMax Then
                        Menu_New.Enabled = True
                        SymbolNew.Enabled = True
                        ContextG_New.Enabled = True
                        XMenu_New.Enabled = True
                        Menu_Copy.Enabled = True
                        Menu_Import.Enabled = True
                    Else
                        Menu_New.Enabled = False
                        SymbolNew.Enabled = False
                        ContextG_New.Enabled = False
                        XMenu_New.Enabled = False
                        Menu_Copy.Enabled = False
                        Menu_Import.Enabled = False
                    End If
                    If DataSumme = 0 Then
                        Menu_New.Enabled = True
                        SymbolNew.Enabled = True
                        XMenu_New.Enabled = True
                    End If
                    Menu_Delete.Enabled = True
                    Menu_Rename.Enabled = True
                    XMenu_Delete.Enabled = True
                    XMenu_Delete_Trash.Enabled = True
                    XMenu_Rename.Enabled = True
                End If

            End If

            ' These calls run after all other settings, so any state they set overrides the values
            ' above.
            If ASet.f7_chkDirekt = True Then MenuKurz()

            If Schreibschutz = True Then Menu_Schreibschutz()
        Else
            ' With no records at all, Menu_OFF reduces the menus to their minimal set.
            Menu_OFF()
        End If

        ' In portable mode the shortcut and portable entries are hidden. Otherwise Menu_LNK is
        ' shown only when no desktop ".lnk" named after f1_NameBezDB exists; an empty name leaves
        ' Menu_LNK as set earlier.
        If DataPortable = True Then
            Menu_LNK.Visible = False
            Menu_Portable.Visible = False
        Else
            If ASet.f1_NameBezDB <> "" Then
                If IO.File.Exists(AddBackS(Environment.GetFolderPath(Environment.SpecialFolder.DesktopDirectory)) & ASet.f1_NameBezDB & ".lnk") Then
                    Menu_LNK.Visible = False
                Else
                    Menu_LNK.Visible = True
                End If
            End If

            Menu_Portable.Visible = True
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Looks for the first record whose GRA starts with "Papierkorb\"; ok holds its index, or stays
    ''' 0 when there is none, and the empty-trash commands are enabled only when one is found. With
    ''' DataSumme 0, nothing is changed.
    ''' </summary>
    Private Sub Menu_Trash()
        On Error Resume Next

        If DataSumme > 0 Then

            ' When trash use is switched off, the empty-trash entries and their separator are
            ' hidden instead of disabled.
            If ASet.f7_chkTrashNO = True Then
                MenuSep17.Visible = False
                Menu_Empty.Visible = False
                ContextG_Empty.Visible = False
            Else
                Dim ok As Integer = 0
                For i = 1 To DataSumme
                    If DATA(i).GRA.StartsWith("Papierkorb\") = True Then
                        ok = i
                        Exit For
                    End If
                Next
                If ok = 0 Then
                    Menu_Empty.Enabled = False
                    ContextG_Empty.Enabled = False
                Else
                    Menu_Empty.Enabled = True
                    ContextG_Empty.Enabled = True
                End If
                MenuSep17.Visible = True
                Menu_Empty.Visible = True
                ContextG_Empty.Visible = True
            End If

        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Disables or hides every command that needs a selected record. Unlike Menu_Set, it has no
    ''' error handler, so a failing property assignment raises to the caller.
    ''' </summary>
    Private Sub Menu_NoIndex()
        Menu_Google.Visible = False

        Menu_Edit.Enabled = False
        Menu_Delete.Enabled = False

        Menu_Move.Enabled = False
        Menu_Copy.Enabled = False
        Menu_CopyZ.Enabled = False
        Menu_Rename.Enabled = False
        Menu_Details.Enabled = False

        Menu_FavAddFile.Visible = False
        Contx_FavAdd.Visible = False

        BMenu_GoFolder.Visible = False

        BMenu_Ordner.Enabled = False
        BMenu_Google.Enabled = False
        BMenu_Tel.Enabled = False
        BMenu_TelFind.Enabled = False

        BMenu.Enabled = False
        BMenu_Copy.Enabled = False
        BMenu_CopyFormat.Enabled = False

        XMenu_Edit.Enabled = False
        XMenu_Delete.Enabled = False
        XMenu_Move.Enabled = False
        XMenu_Rename.Enabled = False
        XMenu_Google.Enabled = False
        XMenu_PlusCode.Enabled = False

        SymbolBlatt_SepT2.Visible = False
        SymbolBlatt_SepT4.Visible = False
        SymbolBlatt_CopyAll.Visible = False
        SymbolBlatt_IsFav.Visible = False
        SymbolBlatt_Print.Visible = False

        SymbolBlatt_GoFolder.Visible = False
        SymbolBlatt_Google.Visible = False
        SymbolBlatt_GooglePlusCode.Visible = False

        SymbolBlatt_Ordner.Visible = False
        Menu_Ordner.Visible = False
        BMenu_Ordner.Enabled = False
        SymbolBlatt_Ordner.Visible = False
        XMenu_Ordner.Enabled = False

        SymbolBlatt_File.Enabled = False
        SymbolBlatt_Google.Enabled = False

    End Sub

    ''' <summary>
    ''' Shows the full menu set. The toolbars follow their settings only when Schreibschutz is
    ''' False; otherwise both are hidden.
    ''' </summary>
    Private Sub Menu_ON()
        If Schreibschutz = False Then
            Symbol.Visible = ASet.f7_chkSymbol
            SymbolBlatt.Visible = ASet.f7_chkBlatt
        Else
            Symbol.Visible = False
            SymbolBlatt.Visible = False
        End If

        PanelToolV.Visible = ASet.f7_chkFilter
        Menu_New.Visible = True
        Menu_Copy.Visible = True
        MenuSep1.Visible = True
        Menu_Edit.Visible = True
        If Schreibschutz = False Then MenuSep2.Visible = True Else MenuSep2.Visible = False
        Menu_CopyZ.Visible = True
        MenuSep3.Visible = True
        Menu_Move.Visible = True
        Menu_Rename.Visible = True
        MenuSep4.Visible = True
        Menu_Delete.Visible = True
        Menu_Details.Visible = True

        Menu_Ordner.Visible = True

        Menu_Google.Visible = True
        MenuSep8.Visible = True
        Menu_Close.Visible = True
        Menu_SepID.Visible = True
        Menu_SepID2.Visible = True
        Menu_BackID.Visible = True
        Menu_NextID.Visible = True
        Menu_Save.Visible = True
        Menu_DetailsDB.Visible = True
        Menu_Geburt.Visible = True
        Menu_GeburtShow.Visible = True
        MenuSep13.Visible = True
        Menu_Settings.Visible = True
        Menu_Export.Visible = True
        Menu_Import.Visible = True
        MenuSep16.Visible = True
        ' The database-folder entry is offered only outside portable mode, matching Menu_Set.
        If DataPortable = True Then Menu_EditDatabaseFolder.Visible = False Else Menu_EditDatabaseFolder.Visible = True
        Menu_NormetoSetOpen.Visible = True
        Menu_NormetoSetSave.Visible = True
        Menu_NormetoRefresh.Visible = True
        MenuSep17.Visible = True
        Menu_Empty.Visible = True
        ' The favourite menu and its toolbar button are shown or hidden together according to
        ' f7_FavView.
        If ASet.f7_FavView = True Then
            MenuFav.Visible = True
            SymbolBlatt_Fav.Visible = True
        Else
            MenuFav.Visible = False
            SymbolBlatt_Fav.Visible = False
        End If
        SymbolBlatt_KurzFav.Visible = True
        Menu_Data.Visible = True
        Status1_BackNO.Visible = ASet.f7_BackNO
        ' Same restore and maintenance rules as in Menu_Set, so the two routines must be changed
        ' together to stay consistent.
        If ASet.f7_BackNO = True Then
            Menu_Restore.Visible = False
            Menu_Restore.Enabled = False
            If DataPortable = True Then
                Menu_Wartung.Visible = False
                MenuSep32.Visible = False
            Else
                Menu_Wartung.Visible = True
                MenuSep32.Visible = True
            End If
        Else
            If DataPortable = True Then
                Menu_Restore.Visible = True
                Menu_Restore.Enabled = True
            Else
                Menu_Restore.Visible = True
                Menu_Restore.Enabled = True
            End If
            MenuSep32.Visible = True
            Menu_Wartung.Visible = True
        End If
        ' Backup entries are shown only when the configured backup folder exists.
        If Directory.Exists(ASet.f7_BackupFolder) = True Then
            Menu_Back.Visible = True
            Menu_Backup.Visible = True
        Else
            Menu_Back.Visible = False
            Menu_Backup.Visible = False
        End If
        MenuSep21.Visible = True
        MenuSep24.Visible = True
        Menu_Modus.Visible = True
        Menu_Info.Visible = True

    End Sub

    ''' <summary>
    ''' Hides almost everything but keeps Menu_New, MenuSep1, MenuSep13, Menu_Close and Menu_Info
    ''' visible.
    ''' </summary>
    Private Sub Menu_OFF()
        Symbol.Visible = False
        SymbolBlatt.Visible = False
        SymbolCal.Visible = False
        Kurz.Visible = False
        Menu_New.Visible = True
        Menu_Copy.Visible = False
        MenuSep1.Visible = True
        Menu_Edit.Visible = False
        MenuSep2.Visible = False
        Menu_CopyZ.Visible = False
        MenuSep3.Visible = False
        Menu_Move.Visible = False
        Menu_Rename.Visible = False
        MenuSep4.Visible = False
        Menu_Delete.Visible = False
        Menu_Details.Visible = False

        Menu_Ordner.Visible = False

        Menu_Google.Visible = False
        MenuSep8.Visible = False
        Menu_Close.Visible = True
        Menu_Spende_Right.Visible = False
        Menu_SepID.Visible = False
        Menu_SepID2.Visible = False
        Menu_BackID.Visible = False
        Menu_NextID.Visible = False
        MenuSep10.Visible = False
        Menu_Cal.Visible = False
        Menu_Save.Visible = False
        Menu_DetailsDB.Visible = False
        Menu_Print.Visible = False
        Menu_GeburtShow.Visible = False
        Menu_Geburt.Visible = False
        MenuSep13.Visible = True
        Menu_Settings.Visible = False
        Menu_Export.Visible = False
        Menu_Refresh.Visible = False
        Menu_NormetoSetOpen.Visible = False
        Menu_NormetoSetSave.Visible = False
        Menu_NormetoRefresh.Visible = False
        MenuSep17.Visible = False
        Menu_Empty.Visible = False
        Menu_Restore.Visible = False
        Menu_Restore.Enabled = False
        MenuFav.Visible = False
        SymbolBlatt_Fav.Visible = False
        SymbolBlatt_KurzFav.Visible = False
        Menu_Data.Visible = False
        Menu_Back.Visible = False
        Menu_Modus.Visible = False
        Menu_Info.Visible = True
        MenuSep21.Visible = False
        MenuSep24.Visible = False
    End Sub

    ''' <summary>
    ''' Shows the group panel for the root node. Of the group commands, only New stays enabled; the
    ''' item commands and ID navigation are disabled.
    ''' </summary>
    Private Sub Menu_Root()
        If Schreibschutz = True Then SymbolBlatt.Visible = False Else SymbolBlatt.Visible = True
        PanelGRP.Visible = True
        PanelALL.Visible = False
        FotoBox.Enabled = False
        SymbolBlatt_GrpLeg.Visible = True
        SymbolBlatt_Bem.Visible = False
        SymbolGrpPrint.Visible = True
        ContextG_New.Visible = False
        ContextG_Sep1.Visible = False
        ' ContextG_Sep11 is hidden here and shown again further down, so its final state is
        ' visible.
        ContextG_Sep11.Visible = False
        ContextG_New.Enabled = False
        Menu_GRP_New.Enabled = True
        Menu_GRP_Delete.Enabled = False
        Menu_GRP_Rename.Enabled = False
        Menu_GRP_Move.Enabled = False
        ContextG_GRP_New.Enabled = True
        ContextG_GRP_Rename.Enabled = False
        ContextG_GRP_Move.Enabled = False
        ContextG_GRP_Delete.Enabled = False
        ContextG_GRP_Delete_Trash.Enabled = False
        ContextG_GRP_Color.Enabled = False
        ContextG_STA_Color.Enabled = False
        ContextG_Empty.Enabled = False

        Menu_New.Enabled = False
        Menu_Copy.Enabled = False
        Menu_CopyZ.Enabled = False
        Menu_Edit.Enabled = False
        Menu_Copy.Enabled = False
        Menu_Delete.Enabled = False
        Menu_Move.Enabled = False
        Menu_Rename.Enabled = False

        Menu_FavAddFile.Visible = False
        Contx_FavAdd.Visible = False

        Menu_NextID.Enabled = False
        Menu_BackID.Enabled = False

        ContextG_Sep11.Visible = True
        If Schreibschutz = False Then MenuSep3.Visible = True Else MenuSep3.Visible = False
        XMenu_New.Enabled = False
        XMenu_Edit.Enabled = False
        XMenu_Delete.Enabled = False
        XMenu_Delete_Trash.Enabled = False
        XMenu_Move.Enabled = False
        XMenu_Rename.Enabled = False
        ' The last step hands off either to Menu_Schreibschutz or to Menu_FileOGT(True), and that
        ' call can override the states set above.
        If Schreibschutz = True Then Menu_Schreibschutz() Else Menu_FileOGT(True)
    End Sub

End Class
