' Serializes the application's settings into a file whose path the caller supplies. A fixed
' sequence of values is written through the shared Stream_WRITE into one temporary file.
' Database_Crypt turns that file into a second temporary file, which then replaces the target.
' Most values come from Grund.ASet, with a few form fields copied in first, and the sequence is
' split into sections that each open with a True boolean marker, with many slots holding blank or
' constant placeholders. Writing, crypting and replacing all run under On Error Resume Next, and
' True is returned only when no error was recorded and the new file exists.
Imports System.IO
Imports System.IO.Compression
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits Form


#Region "procedure"


#End Region
#Region "function"


    ''' <summary>
    ''' Writes all settings to setSave and returns True only when the new file is in place. A
    ''' non-empty MakePortableBackupFolder changes only the three backup entries written into the
    ''' file and leaves Grund.ASet unchanged, so a copy for another location does not alter the
    ''' running settings. Callers get False both when saving is disabled and when any step fails,
    ''' and the two cases are not told apart.
    ''' </summary>
    Private Function Setting_SaveAsByte(ByVal setSave As String, Optional ByVal MakePortableBackupFolder As String = "") As Boolean

        ' False is the result on every path except the single assignment after a successful copy,
        ' so both the early exit and a silently swallowed error report failure.
        Setting_SaveAsByte = False
        ' With NoSaveSettings set, release builds leave at once with False. In DEBUG builds the
        ' Exit Function is compiled out, so the save runs anyway and can overwrite the settings
        ' file while debugging.
        If NoSaveSettings = True Then
#If DEBUG Then
#Else
            Exit Function
#End If
        End If


        ' On Error Resume Next makes every failing statement below, including writes, deletes and
        ' the copy, continue silently. Err.Number is checked before the encryption (which clears Err)
        ' and again before returning True, so an error left in Err by any earlier step blocks both.
        On Error Resume Next
        ' aa is set to True and never changed, so every If aa = True block below runs. The nested
        ' blocks only group entries and never skip any.
        Dim aa As Boolean = True

        'Sort Application
        Grund.ASet.f1_ListGrpSort = ListGrpSort
        Grund.ASet.f1_ListGrpSortAZ = ListGrpSortAZ
        ' Grund.DataIndex is mirrored into ASet here and ends up as the second string entry after
        ' the first section marker.
        Grund.ASet.f1_DataIndex = Grund.DataIndex

        ' Each save uses two fresh GUID names, one for the raw written stream and one for the
        ' Database_Crypt output. The names are appended to Grund.TempFolder without adding a
        ' separator, so that path must already end in one for the files to land inside the folder.
        Dim FileSave As String = Grund.TempFolder & Guid.NewGuid.ToString
        Dim FileZip As String = Grund.TempFolder & Guid.NewGuid.ToString

        ' Guards against a leftover file of the same name. With fresh GUIDs this normally finds
        ' nothing.
        If File.Exists(FileSave) Then File.Delete(FileSave)
        If File.Exists(FileZip) Then File.Delete(FileZip)

        ' dummy fills a slot that no longer carries a live setting, so that entry always gets the
        ' same constant value.
        Dim dummy As String = "1000" 'treevieworder

        ' Stream_WRITE is a class-level stream that the SaveID_* helpers write into. It must be
        ' opened here before the first of them runs, and closed before Database_Crypt reads
        ' FileZip. FileMode.Create truncates any existing file of that name.
        Stream_WRITE = New IO.FileStream(FileZip, FileMode.Create, FileAccess.Write)

        ' The header entry comes first, ahead of every section marker, and is written with
        ' SaveID_STR_KENN, not SaveID_STR.
        SaveID_STR_KENN(HeaderSettings) 'Header Settings

        If aa = True Then
            ' Every section opens with SaveID_BOL(True) followed by a run of string entries, and
            ' the comment after each marker names the section. The markers are always True here,
            ' so every section is written in full.
            SaveID_BOL(True) ' DatabaseSystem
            If aa = True Then
                SaveID_STR(Grund.ASet.f1_DataEditXml)
                SaveID_STR(Grund.ASet.f1_DataIndex)
                SaveID_STR(Grund.ASet.f1_DataTree)
                SaveID_STR(Grund.ASet.f1_ExportFolder)
                ' Each call passes only a value and no key, so an entry's meaning rests on its
                ' position alone. Blank slots like this keep later values in place: removing or
                ' inserting one shifts every following value by one. New settings need to take
                ' over an existing placeholder or go after the last entry.
                SaveID_STR("") 'obsolete ImportFolder, sichert Verzeichnisse falls Dateien verschoben wurden
                SaveID_STR(Grund.ASet.f1_DialogLastFile)
                SaveID_STR(dummy) 'obsolete wurde frueher entfernt!!!
                ' ListCalIndex is a form field, not part of Grund.ASet, yet it is written at this
                ' fixed slot between ASet entries.
                SaveID_STR(ListCalIndex)
                SaveID_STR(True)
                SaveID_STR(True)
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR(Grund.ASet.f1_Filter00)
                SaveID_STR(Grund.ASet.f1_Filter01)
                SaveID_STR(Grund.ASet.f1_Filter02)
                SaveID_STR(Grund.ASet.f1_Filter03)
                SaveID_STR(Grund.ASet.f1_Filter04)
                SaveID_STR(Grund.ASet.f1_Filter05)
                SaveID_STR(Grund.ASet.f1_Filter06)
                SaveID_STR(Grund.ASet.f1_Filter07)
                SaveID_STR(Grund.ASet.f1_Filter08)
                SaveID_STR(Grund.ASet.f1_Filter09)
                SaveID_STR(Grund.ASet.f1_FristStart)
                SaveID_STR(Grund.ASet.f1_GrpAllView)
                SaveID_STR(Grund.ASet.f1_GrpIndFilter)
                SaveID_STR("") 'obsolete 1_SidebaLeft
                SaveID_STR(Grund.ASet.f1_GuideFile) 'Features Backup-Datei
                SaveID_STR(Grund.ASet.f1_Height)
                SaveID_STR(Grund.ASet.f1_ImportFolder)
                SaveID_STR(Grund.ASet.f1_NormetoStringDate)
                SaveID_STR(Grund.ASet.f1_LastFileSet)
                SaveID_STR(Grund.ASet.f1_Left)
                SaveID_STR(Grund.ASet.f1_ListGrpIconSize) 'old location 
                SaveID_STR(Grund.ASet.f1_ListGrpSort)
                SaveID_STR(Grund.ASet.f1_ListGrpSortAZ)
                SaveID_STR(Grund.ASet.f1_ScreenFolder)
                SaveID_STR(Grund.ASet.f1_Split1) 'old location
                SaveID_STR(Grund.ASet.f1_Split2)
                SaveID_STR(Grund.ASet.f1_Top)
                SaveID_STR(Grund.ASet.f1_TreeDetails)
                SaveID_STR(Grund.ASet.f1_Width)
                SaveID_STR(Grund.ASet.f1_WindowState)
                SaveID_STR(Grund.ASet.f1_WindowMax)
                SaveID_STR(Grund.ASet.f1_DarkMode)
                SaveID_STR(Grund.ASet.f1_Printer)
                SaveID_STR(Grund.ASet.f1_Startup)

                If aa = True Then
                    ' Entries are grouped by position, not by the form prefix in their names. Here
                    ' f16, f7 and f1 values sit side by side, and later f18, f28, f33 and f99
                    ' values appear inside other sections.
                    SaveID_STR(Grund.ASet.f1_FotoExpoFolder) 'objsolete ab 684
                    SaveID_STR(True)
                    SaveID_STR("") 'obsolete  _FotoImpoFolder
                    SaveID_STR(Grund.ASet.f1_LastOpenDate)
                    SaveID_STR(Grund.ASet.f1_OldVersion)
                    SaveID_STR(Grund.ASet.f1_ToOld)
                    SaveID_STR(Grund.ASet.f16_Color)
                    SaveID_STR(Grund.ASet.f1_Direkt)
                    SaveID_STR(Grund.ASet.f7_Status6)
                    SaveID_STR(Grund.ASet.f7_Status7)
                    SaveID_STR(Grund.ASet.f7_Status8)
                    SaveID_STR(Grund.ASet.f1_TextAdapt)
                    SaveID_STR(Grund.ASet.f1_TitleDB)
                    SaveID_STR(Grund.ASet.f1_TitleBkp)
                    SaveID_STR(Grund.ASet.f1_TitleExe)
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                End If

            End If

            ' This block has no marker of its own, so it continues the first section. It holds the
            ' f14 size between blank slots.
            If aa = True Then
                SaveID_STR("")
                SaveID_STR(Grund.ASet.f14_Width)
                SaveID_STR(Grund.ASet.f14_Height)
                SaveID_STR("") ' frueher list

            End If
            SaveID_BOL(True) ' CreateFolder
            If aa = True Then

                SaveID_STR(Grund.ASet.f2_DocsFolder)
                SaveID_STR(Grund.ASet.f2_FotoFolder)
                SaveID_STR(Grund.ASet.f2_Width)
                SaveID_STR(Grund.ASet.f2_Height)
                If aa = True Then
                    SaveID_STR(Grund.ASet.f2_FotoListSort)
                    SaveID_STR("") 'obsolete
                    SaveID_STR("") 'obsolete
                    SaveID_STR("") 'obsolete
                    SaveID_STR("") 'obsolete
                End If
            End If
            SaveID_BOL(True) 'DataExpoImpo

            If aa = True Then

                SaveID_STR(Grund.ASet.f21_Height)
                SaveID_STR(Grund.ASet.f21_Width)
                If aa = True Then
                    SaveID_STR("") 'obsolete 21 ExportGeburtsTage
                    SaveID_STR("") 'obsolete 21 Export0
                    SaveID_STR("") 'obsolete 21 List
                    SaveID_STR("") 'obsolete 21 Export1 ohne GrpTrennZ.
                End If
                ' f18_DonateRndZZ closes the DataExpoImpo section after its nested placeholders,
                ' away from any other value of its prefix.
                SaveID_STR(Grund.ASet.f18_DonateRndZZ)
            End If


            SaveID_BOL(True) 'Vorlagen

            If aa = True Then
                SaveID_STR(Grund.ASet.f26_Head)
                SaveID_STR(Grund.ASet.f26_Data)
                SaveID_STR(Grund.ASet.f26_Grp)
                SaveID_STR(Grund.ASet.f26_Links)
                SaveID_STR(Grund.ASet.f26_Bank)
                SaveID_STR(Grund.ASet.f26_Bem)
                SaveID_STR(Grund.ASet.f26_Foto)
                SaveID_STR(Grund.ASet.f26_Office)
                SaveID_STR(Grund.ASet.f26_Other)
                SaveID_STR(Grund.ASet.f26_Privat)
                SaveID_STR(Grund.ASet.f26_ZA)
                SaveID_STR(Grund.ASet.f26_ZB)
                SaveID_STR(Grund.ASet.f26_ZC)
                SaveID_STR(Grund.ASet.f26_Sort)
                SaveID_STR(Grund.ASet.f26_Gray)
                SaveID_STR(Grund.ASet.f26_Sta)
                SaveID_STR(Grund.ASet.f26_Date)
                SaveID_STR(Grund.ASet.f26_Page)
                SaveID_STR(Grund.ASet.f26_BigFont)
                SaveID_STR(Grund.ASet.f26_Water)

                If aa = True Then
                    SaveID_STR(Grund.ASet.f26_Alias) '_chk1
                    SaveID_STR(Grund.ASet.f26_Water45) '_1chk7
                    SaveID_STR("")
                    SaveID_STR("") 'old calender location
                    SaveID_STR("")
                    ' The f28 size is stored inside the Vorlagen section, surrounded by
                    ' placeholders.
                    SaveID_STR(Grund.ASet.f28_Width)
                    SaveID_STR(Grund.ASet.f28_Height)
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                End If

            End If

            SaveID_BOL(True) 'Suche/Excel
            If aa = True Then
                SaveID_STR("")
                SaveID_STR(Grund.ASet.f3_chkSearch)
                SaveID_STR("") 'obsolte
                SaveID_STR("") 'obsolte
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("") 'obsolte
                SaveID_STR("") 'obsolte
                SaveID_STR(Grund.ASet.f3_search00)
                SaveID_STR(Grund.ASet.f3_search01)
                SaveID_STR(Grund.ASet.f3_search02)
                SaveID_STR(Grund.ASet.f3_search03)
                SaveID_STR(Grund.ASet.f3_search04)
                SaveID_STR(Grund.ASet.f3_search05)
                SaveID_STR(Grund.ASet.f3_search06)
                SaveID_STR(Grund.ASet.f3_search07)
                SaveID_STR(Grund.ASet.f3_search08)
                SaveID_STR(Grund.ASet.f3_search09)
                SaveID_STR(Grund.ASet.f3_SearchString)
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR(Grund.ASet.f3_printsearch)


                If aa = True Then
                    SaveID_STR("") 'Style
                    SaveID_STR("") 'obsolete StyleGut
                    SaveID_STR("") 'StyleSchlecht
                    SaveID_STR("") 'StyleIndi
                    SaveID_STR("") 'WriteMarkFonts 
                    SaveID_STR("") 'Excel NeuRun
                    SaveID_STR("") 'obsolete Daten/VCF
                    SaveID_STR("") 'obsolete Ordner/Excel
                    SaveID_STR(Grund.ASet.f32_FavFolder) 'Excel_Selected
                    SaveID_STR(Grund.ASet.f32_Sort)
                    SaveID_STR(Grund.ASet.f32_Left)
                    SaveID_STR(Grund.ASet.f32_Top)
                    SaveID_STR(Grund.ASet.f32_Width)
                    SaveID_STR(Grund.ASet.f32_Height)
                    SaveID_STR(Grund.ASet.f32_SplitterDistance) ' Splitter in Form32
                    SaveID_STR(Grund.ASet.f32_Collaps)
                    SaveID_STR(Grund.ASet.f32_CSVFolder)
                    SaveID_STR(Grund.ASet.f32_ViewList)

                    ' The f33 size closes the search section, after the f32 entries.
                    SaveID_STR(Grund.ASet.f33_Width) 'schreiben
                    SaveID_STR(Grund.ASet.f33_Height) 'schreiben
                End If
            End If

            SaveID_BOL(True) 'Modulwin
            If aa = True Then
                SaveID_STR(Grund.ASet.f4_Height)
                SaveID_STR(Grund.ASet.f4_ListView)
                SaveID_STR(Grund.ASet.f4_Width)
                SaveID_STR(Grund.ASet.f4_VcfArt)
                SaveID_STR(Grund.ASet.f4_VcfOne)
                SaveID_STR(Grund.ASet.f4_CsvTrenner)

                If aa = True Then
                    SaveID_STR(Grund.ASet.f4_VcfVer)
                    SaveID_STR(Grund.ASet.f4_VcfFoto)
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("") ' frueher excel
                End If
            End If

            SaveID_BOL(True) 'MarkWin
            If aa = True Then
                SaveID_STR(Grund.ASet.f42_Bank)
                SaveID_STR(Grund.ASet.f42_DataGrp)
                SaveID_STR(Grund.ASet.f42_Foto)
                SaveID_STR(Grund.ASet.f42_Links)
                SaveID_STR(Grund.ASet.f42_Office)
                SaveID_STR(Grund.ASet.f42_Other)
                SaveID_STR(Grund.ASet.f42_Privat)
                SaveID_STR(Grund.ASet.f42_ZA)
                SaveID_STR(Grund.ASet.f42_ZB)
                SaveID_STR(Grund.ASet.f42_ZC)

                If aa = True Then
                    SaveID_STR("") 'OBSOLETE VORHER: Anzahl 
                    SaveID_STR("") 'OBSOLETE VORHER: Form42_clsAnzahlString
                    SaveID_STR("") 'Form42_SpaceMobilString
                    SaveID_STR("") 'Form42_Defaultstring
                    SaveID_STR("") 'Form42_clsSTring
                End If
            End If
            ' The Karte section, like Citation below, stores only a height and width plus five
            ' blank slots.
            SaveID_BOL(True) 'Karte
            If aa = True Then
                SaveID_STR(Grund.ASet.f44_height)
                SaveID_STR(Grund.ASet.f44_Width)

                If aa = True Then
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                End If

            End If
            SaveID_BOL(True) 'Citation
            If aa = True Then
                SaveID_STR(Grund.ASet.f5_Height)
                SaveID_STR(Grund.ASet.f5_Width)
                If aa = True Then
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                End If
            End If

            ' The order here is Height, SortList, SortAs, Row6, Width, which differs from the
            ' Height-then-Width pattern of the sections above. Each slot has to stay where it is.
            SaveID_BOL(True) 'allSet
            If aa = True Then
                SaveID_STR(Grund.ASet.f51_Height)
                SaveID_STR(Grund.ASet.f51_SortList)
                SaveID_STR(Grund.ASet.f51_SortAs)
                SaveID_STR(Grund.ASet.f51_Row6)
                SaveID_STR(Grund.ASet.f51_Width)
                If aa = True Then
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                End If
            End If

            ' Proofs holds the f7 option values and is the longest run of entries. Its layout
            ' continues through the backup entries and the nested block below.
            SaveID_BOL(True) 'Proofs
            If aa = True Then
                SaveID_STR(Grund.ASet.f7_chkAge)
                SaveID_STR(Grund.ASet.f7_chkAES256)
                SaveID_STR(Grund.ASet.f7_chkBank)
                SaveID_STR(Grund.ASet.f7_chkBem)
                SaveID_STR(Grund.ASet.f7_chkBlatt)
                SaveID_STR(Grund.ASet.f7_chkClient)
                SaveID_STR(Grund.ASet.f7_chkClip)
                SaveID_STR(Grund.ASet.f7_chkColorReg)
                SaveID_STR(Grund.ASet.f7_chkDirekt)
                SaveID_STR(Grund.ASet.f7_chkDragDrop)
                SaveID_STR(Grund.ASet.f7_chkFastMouse)
                SaveID_STR(Grund.ASet.f7_chkFilter)
                SaveID_STR(Grund.ASet.f7_chkCoFont)
                SaveID_STR(Grund.ASet.f7_chkGebOut)
                SaveID_STR(Grund.ASet.f7_chkGeburt)
                SaveID_STR(Grund.ASet.f7_chk_Col12)
                SaveID_STR(Grund.ASet.f7_chk_Col9)
                SaveID_STR(Grund.ASet.f7_chk_Col11)
                SaveID_STR(Grund.ASet.f7_chk_Col8)
                SaveID_STR(Grund.ASet.f7_chkGS)
                SaveID_STR(Grund.ASet.f7_chkHeader)
                SaveID_STR(Grund.ASet.f7_chkQuickInfo)
                SaveID_STR(Grund.ASet.f7_chkLastFile)
                SaveID_STR(Grund.ASet.f7_chkList)
                SaveID_STR(Grund.ASet.f7_chkMenu)
                SaveID_STR(Grund.ASet.f7_chkLines)
                SaveID_STR(Grund.ASet.f7_ChkPlusMinus)
                SaveID_STR(Grund.ASet.f7_ChkFotoAni)
                SaveID_STR(Grund.ASet.f7_ChkUpdate)
                SaveID_STR(Grund.ASet.f7_ChkMark)
                SaveID_STR(Grund.ASet.f7_chkMini)
                SaveID_STR(Grund.ASet.f7_chkNetInfo)
                SaveID_STR(Grund.ASet.f7_chkNoInfo)
                SaveID_STR(Grund.ASet.f7_chkPaste)
                SaveID_STR(Grund.ASet.f7_ChkRowColor)
                SaveID_STR(Grund.ASet.f7_chkStatus)
                SaveID_STR(Grund.ASet.f7_chkStern)
                SaveID_STR(Grund.ASet.f7_chkSuspend)
                SaveID_STR(Grund.ASet.f7_chkSymbol)
                SaveID_STR(Grund.ASet.f7_chkSymReg2)
                SaveID_STR(Grund.ASet.f7_chkTask)
                SaveID_STR(Grund.ASet.f7_chkTrash)
                SaveID_STR(Grund.ASet.f7_chkTrashNO)
                SaveID_STR(Grund.ASet.f7_chkTreeRight)
                SaveID_STR(Grund.ASet.f7_chkUpper)
                SaveID_STR(Grund.ASet.f7_chkUrlShort)
                SaveID_STR(Grund.ASet.f7_chkWav)
                SaveID_STR(Grund.ASet.f7_chkZA)
                SaveID_STR(Grund.ASet.f7_chkZB)
                SaveID_STR(Grund.ASet.f7_chkZC)
                SaveID_STR(Grund.ASet.f7_chkZufall)
                SaveID_STR(Grund.ASet.f7_Extern0)
                SaveID_STR(Grund.ASet.f7_Extern1)
                SaveID_STR(Grund.ASet.f7_Extern2)
                SaveID_STR(Grund.ASet.f7_Extern3)
                SaveID_STR(Grund.ASet.f7_Extern4)
                SaveID_STR(Grund.ASet.f7_Field1)
                SaveID_STR(Grund.ASet.f7_Field2)
                SaveID_STR(Grund.ASet.f7_Field3)
                SaveID_STR(Grund.ASet.f7_Field4)
                SaveID_STR(Grund.ASet.f7_Field5)
                SaveID_STR(Grund.ASet.f7_Field6)
                SaveID_STR(Grund.ASet.f7_FieldTyp1)
                SaveID_STR(Grund.ASet.f7_FieldTyp2)
                SaveID_STR(Grund.ASet.f7_FieldTyp3)
                SaveID_STR(Grund.ASet.f7_FieldTyp4)
                SaveID_STR(Grund.ASet.f7_FieldTyp5)
                SaveID_STR(Grund.ASet.f7_FieldTyp6)
                SaveID_STR(Grund.ASet.f7_GebTage)
                SaveID_STR(Grund.ASet.f7_SetRows)
                SaveID_STR(Grund.ASet.f7_TabShow)
                ' f7_Status0 to f7_Status5 sit here in Proofs, while f7_Status6 to f7_Status8 are
                ' written in the first section. The status values are therefore split across two
                ' distant positions in the stream.
                SaveID_STR(Grund.ASet.f7_Status0)
                SaveID_STR(Grund.ASet.f7_Status1)
                SaveID_STR(Grund.ASet.f7_Status2)
                SaveID_STR(Grund.ASet.f7_Status3)
                SaveID_STR(Grund.ASet.f7_Status4)
                SaveID_STR(Grund.ASet.f7_Status5)
                SaveID_STR("")
                SaveID_STR("")
                SaveID_STR(Grund.ASet.f7_chkFolUnder)
                SaveID_STR(Grund.ASet.f7_CalView)
                SaveID_STR(Grund.ASet.f7_Cal7DaysStart)
                ' For a portable copy, the three backup entries become the given folder, the
                ' constant 8 and False, while Grund.ASet keeps the user's own values. Example: a
                ' call with folder P writes P, 8 and False into these three slots, while the
                ' default "" writes f7_BackupFolder, f7_BackupAnz and f7_BackNO.
                If MakePortableBackupFolder = "" Then
                    SaveID_STR(Grund.ASet.f7_BackupFolder)
                    SaveID_STR(Grund.ASet.f7_BackupAnz)
                    SaveID_STR(Grund.ASet.f7_BackNO)
                Else
                    SaveID_STR(MakePortableBackupFolder)
                    SaveID_STR(8)
                    SaveID_STR(False)
                End If


                If aa = True Then
                    SaveID_STR(Grund.ASet.f7_chkMarkExplorer)
                    SaveID_STR(Grund.ASet.f7_USBKeyFolder)
                    SaveID_STR(Grund.ASet.f7_SafeAll)

                    SaveID_STR(Grund.ASet.f7_StartAni)
                    SaveID_STR(Grund.ASet.f7_DeathYear)
                    SaveID_STR(Grund.ASet.f7_RgbBar)
                    SaveID_STR(Grund.ASet.f7_ABC_Mark)
                    SaveID_STR(Grund.ASet.f7_Gitter)
                    SaveID_STR(Grund.ASet.f7_Skin)
                    SaveID_STR(Grund.ASet.f7_RenameNode)
                    SaveID_STR(Grund.ASet.f7_OFFLINE)
                    SaveID_STR("")
                    SaveID_STR(Grund.ASet.f7_SuperStart)
                    SaveID_STR(Grund.ASet.f7_SetDetail)
                    SaveID_STR(Grund.ASet.f7_FavView)


                    SaveID_STR("") 'obsolete GridSystemView
                    SaveID_STR("") 'obsolete GridSysytemSort

                End If
            End If
            ' The Calender section no longer holds any live values. Its marker and seven blank
            ' entries are still written so that the sections after it keep their positions.
            SaveID_BOL(True) 'Calender
            If aa = True Then
                SaveID_STR("")
                SaveID_STR("")
                If aa = True Then
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                End If
            End If
            SaveID_BOL(True) ' Geburtstag
            If aa = True Then
                SaveID_STR(Grund.ASet.f8_CalGeb)
                SaveID_STR(Grund.ASet.f8_CalKW)
                SaveID_STR(Grund.ASet.f8_CalFest)
                SaveID_STR(Grund.ASet.f8_CalStartDate)
                SaveID_STR(Grund.ASet.f8_CalTermin)
                SaveID_STR(Grund.ASet.f8_CalHeute)
                SaveID_STR(Grund.ASet.f8_CalErster)
                SaveID_STR(Grund.ASet.f8_CalUserStartDate)
                SaveID_STR(Grund.ASet.f8_CalAnzDays)
                SaveID_STR(Grund.ASet.f8_CalAnzHeute)
                SaveID_STR(Grund.ASet.f8_CalSymbol)
                SaveID_STR("")
                SaveID_STR(Grund.ASet.f8_MonatTag)
                SaveID_STR(Grund.ASet.f8_MonatTagEnde)
                SaveID_STR(Grund.ASet.f8_Moon)
                SaveID_STR(Grund.ASet.f8_CalWidth)
                If aa = True Then
                    ' The f99 window position, size and dock state are stored inside the
                    ' Geburtstag section, after the f8 calendar values.
                    SaveID_STR(Grund.ASet.f99_Left)
                    SaveID_STR(Grund.ASet.f99_Top)
                    SaveID_STR(Grund.ASet.f99_Width)
                    SaveID_STR(Grund.ASet.f99_Height)
                    ' f99_Dock is refreshed from Grund.Form99Dock right before it is written. The
                    ' assignment changes Grund.ASet itself and stays in effect even if the save
                    ' later fails.
                    Grund.ASet.f99_Dock = Grund.Form99Dock
                    SaveID_STR(Grund.ASet.f99_Dock)
                    SaveID_STR(Grund.ASet.f8_AlleXXMonate)


                    SaveID_STR("")
                    SaveID_STR("")
                    SaveID_STR("")
                End If
            End If

            SaveID_BOL(True) 'Notiz
            If aa = True Then
                SaveID_STR(Grund.ASet.f92_Height)
                SaveID_STR(Grund.ASet.f92_Left)
                SaveID_STR(Grund.ASet.f92_Top)
                SaveID_STR(Grund.ASet.f92_Width)
                SaveID_STR("") ' frueher list
                If aa = True Then
                    SaveID_STR("") 'class_Memory
                    SaveID_STR("") 'class_MemSize
                    SaveID_STR("") 'class_MemBar
                    SaveID_STR("") 'class_FontSzene
                    SaveID_STR("") 'class_FontSize
                End If
            End If

            SaveID_BOL(True) 'TextHilfe
            ' TextHilfe writes the 140 numbered blank entries and two more after them, 142 in all.
            ' They only hold the stream's layout, and none carries a value.
            If aa = True Then
                SaveID_STR("") '0
                SaveID_STR("") '1
                SaveID_STR("") '2
                SaveID_STR("") '3
                SaveID_STR("") '4
                SaveID_STR("") '5
                SaveID_STR("") '6
                SaveID_STR("") '7
                SaveID_STR("") '8
                SaveID_STR("") '9
                SaveID_STR("") '10
                SaveID_STR("") '11
                SaveID_STR("") '12
                SaveID_STR("") '13
                SaveID_STR("") '14
                SaveID_STR("") '15
                SaveID_STR("") '16
                SaveID_STR("") '17
                SaveID_STR("") '18
                SaveID_STR("") '19
                SaveID_STR("") '20
                SaveID_STR("") '21
                SaveID_STR("") '22
                SaveID_STR("") '23
                SaveID_STR("") '24
                SaveID_STR("") '25
                SaveID_STR("") '26
                SaveID_STR("") '27
                SaveID_STR("") '28
                SaveID_STR("") '29
                SaveID_STR("") '30
                SaveID_STR("") '31
                SaveID_STR("") '32
                SaveID_STR("") '33
                SaveID_STR("") '34
                SaveID_STR("") '35
                SaveID_STR("") '36
                SaveID_STR("") '37
                SaveID_STR("") '38
                SaveID_STR("") '39
                SaveID_STR("") '40
                SaveID_STR("") '41
                SaveID_STR("") '42
                SaveID_STR("") '43
                SaveID_STR("") '44
                SaveID_STR("") '45
                SaveID_STR("") '46
                SaveID_STR("") '47
                SaveID_STR("") '48
                SaveID_STR("") '49
                SaveID_STR("") '50
                SaveID_STR("") '51
                SaveID_STR("") '52
                SaveID_STR("") '53
                SaveID_STR("") '54
                SaveID_STR("") '55
                SaveID_STR("") '56
                SaveID_STR("") '57
                SaveID_STR("") '58
                SaveID_STR("") '59
                SaveID_STR("") '60
                SaveID_STR("") '61
                SaveID_STR("") '62
                SaveID_STR("") '63
                SaveID_STR("") '64
                SaveID_STR("") '65
                SaveID_STR("") '66
                SaveID_STR("") '67
                SaveID_STR("") '68
                SaveID_STR("") '69
                SaveID_STR("") '70
                SaveID_STR("") '71
                SaveID_STR("") '72
                SaveID_STR("") '73
                SaveID_STR("") '74
                SaveID_STR("") '75
                SaveID_STR("") '76
                SaveID_STR("") '77
                SaveID_STR("") '78
                SaveID_STR("") '79
                SaveID_STR("") '80
                SaveID_STR("") '81
                SaveID_STR("") '82
                SaveID_STR("") '83
                SaveID_STR("") '84
                SaveID_STR("") '85
                SaveID_STR("") '86
                SaveID_STR("") '87
                SaveID_STR("") '88
                SaveID_STR("") '89
                SaveID_STR("") '90
                SaveID_STR("") '91
                SaveID_STR("") '92
                SaveID_STR("") '93
                SaveID_STR("") '94
                SaveID_STR("") '95
                SaveID_STR("") '96
                SaveID_STR("") '97
                SaveID_STR("") '98
                SaveID_STR("") '99
                SaveID_STR("") '100
                SaveID_STR("") '101
                SaveID_STR("") '102
                SaveID_STR("") '103
                SaveID_STR("") '104
                SaveID_STR("") '105
                SaveID_STR("") '106
                SaveID_STR("") '107
                SaveID_STR("") '108
                SaveID_STR("") '109
                SaveID_STR("") '110
                SaveID_STR("") '111
                SaveID_STR("") '112
                SaveID_STR("") '113
                SaveID_STR("") '114
                SaveID_STR("") '115
                SaveID_STR("") '116
                SaveID_STR("") '117
                SaveID_STR("") '118
                SaveID_STR("") '119
                SaveID_STR("") '120
                SaveID_STR("") '121
                SaveID_STR("") '122
                SaveID_STR("") '123
                SaveID_STR("") '124
                SaveID_STR("") '125
                SaveID_STR("") '126
                SaveID_STR("") '127
                SaveID_STR("") '128
                SaveID_STR("") '129
                SaveID_STR("") '130
                SaveID_STR("") '131
                SaveID_STR("") '132
                SaveID_STR("") '133
                SaveID_STR("") '134
                SaveID_STR("") '135
                SaveID_STR("") '136
                SaveID_STR("") '137
                SaveID_STR("") '138
                SaveID_STR("") '139




                SaveID_STR("") 'extra important
                SaveID_STR("") 'extra old location 
            End If


            ' Runs after the last settings entry while Stream_WRITE is still open. Anything it
            ' adds to the stream therefore lands after the TextHilfe block and before the flush.
            DataBase_Write6400_ZulList()

        End If

        ' Flush and Close must come before Database_Crypt, so that FileZip is complete on disk and
        ' no longer held open by this stream when it is read.
        Stream_WRITE.Flush()
        Stream_WRITE.Close()


        'verschluesseln von zipFile => saveFile

        If Err.Number = 0 AndAlso Database_Crypt(AES_Setting, DefaultAESPass, True, FileZip, FileSave) = True Then
            ' Only replaces setSave when no write error was recorded, encryption reported
            ' success and the encrypted output exists. A failed write or encryption leaves the
            ' user's existing settings file untouched.
            If File.Exists(FileSave) Then

                ' File.Copy below does not overwrite, so an existing target must be removed first.
                ' Its write protection is cleared first because a read-only file cannot be
                ' deleted.
                If System.IO.File.Exists(setSave) Then
                    File_WriteProtectionRemove(setSave) : System.IO.File.Delete(setSave)
                End If
                ' Copying rather than moving leaves FileSave behind, and SafeDelete removes it
                ' below along with FileZip. If the delete above failed silently, this copy fails
                ' too because the old file is still there.
                File.Copy(FileSave, setSave)


                ' Err.Number here catches a failure from the protection removal, the delete or the
                ' copy. Example: if setSave is locked by another process, the delete and copy both
                ' fail, the old file stays, File.Exists is still True, but Err is set, so the
                ' result stays False.
                If System.IO.File.Exists(setSave) And Err.Number = 0 Then
                    ' SetAttributes replaces the whole attribute set, so the new file carries only
                    ' Archive, whatever attributes the removed file had.
                    System.IO.File.SetAttributes(setSave, IO.FileAttributes.Archive)
                    Setting_SaveAsByte = True
                End If
            End If
        End If


        ' Temporary files are removed on every path that got past the NoSaveSettings check, failed
        ' writes and failed crypting included, because On Error Resume Next lets control fall
        ' through to here.
        Call SafeDelete(FileSave)
        Call SafeDelete(FileZip)

        ' Turns the error handler off before returning, once the result has already been settled
        ' above.
        On Error GoTo 0

    End Function

#End Region

End Class
