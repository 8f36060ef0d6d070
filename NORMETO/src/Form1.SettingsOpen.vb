' Reads an encrypted settings file back into the program's settings record. Setting_OpenAsByte
' copies the file to a temporary path, has Database_Crypt write a second temporary file, and opens
' that file into the shared Stream_OPEN. OpenID_STR, OpenID_BOL and OpenID_STR_KENN then pull
' values from that stream strictly in sequence. The data is a header marker followed by sections,
' each led by a Boolean flag. Every value must be consumed, even when it is thrown away, so that
' later reads stay aligned. Fields are gathered in AS1 and assigned to Grund.ASet only when all
' fourteen counted sections were present and no error is recorded, while a few globals are set
' directly during the read.
Imports System.IO
Imports System.Security.Cryptography

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the settings stored in SetOpen into Grund.ASet. IfNoEdit keeps the current
    ''' NormetoStringDate and Startup instead of the stored ones.
    ''' </summary>
    Private Function Setting_OpenAsByte(ByVal SetOpen As String, Optional ByVal IfNoEdit As Boolean = False) As Boolean
        ' Runtime errors do not stop the read; execution continues at the next statement, and
        ' Err.Number is tested before the commit, so an error still recorded there makes the
        ' function return False without assigning Grund.ASet.
        On Error Resume Next
        ' BackValue keeps the value True through the whole function, so every "BackValue And ..."
        ' and "If BackValue = True" test below reduces to its other operand, and the guarded reads
        ' always run.
        Dim BackValue As Boolean = True
        ' The result stays False on every path except the single commit near the end: a missing
        ' file, a file not recognised as encrypted, a failed decryption, a wrong header, too few
        ' sections or a recorded error all return False.
        Setting_OpenAsByte = False
        ' Set while reading the first section from a numeric value of 1000 or more; it later
        ' decides whether two values in the f26 section are kept as f26_Alias and f26_Water45 or
        ' read and thrown away.
        Dim KeyFADR As Boolean = False

        ' For a path that does not exist nothing happens at all, not even Setting_Reset.
        If System.IO.File.Exists(SetOpen) Then


            If Database_Crypt_IsAESFile(AES_Setting, SetOpen) = True Then  ' 20= Settingdatei ist verschlüsselt
                ' Setting_Reset runs before decryption is attempted, so whatever it resets stays
                ' reset even if a later step fails and the function returns False.
                Setting_Reset()

                ' Both working files get fresh GUID names inside Grund.TempFolder, so they cannot
                ' clash with each other or with earlier loads; TempFolder is joined by plain
                ' concatenation, so it has to end with a path separator already.
                Dim filein As String = Grund.TempFolder & Guid.NewGuid.ToString
                Dim fileout As String = Grund.TempFolder & Guid.NewGuid.ToString
                ' Removing any file that already has one of these names gives FileCopy and
                ' Database_Crypt an empty target.
                If System.IO.File.Exists(filein) Then System.IO.File.Delete(filein)
                If System.IO.File.Exists(fileout) Then System.IO.File.Delete(fileout)
                ' Because the work is done on a copy, the decryption step never touches the file
                ' named by SetOpen.
                FileCopy(SetOpen, filein)

                ' Database_Crypt gets the copy as input and fileout as output; the stream is read
                ' only when the call reports success and fileout actually exists.
                If Database_Crypt(AES_Setting, DefaultAESPass, False, filein, fileout) Then
                    If File.Exists(fileout) Then


                        ' Counts the counted sections whose leading flag was True; the commit at
                        ' the end requires exactly 14.
                        Dim xCount As Integer = 0
                        ' Values are collected in AS1 and handed to Grund.ASet in one assignment
                        ' at the end, which happens only when the whole read passes the final
                        ' check.
                        Dim AS1 As Grund.XMLUU = Grund.ASet
                        ' Opened read-only into the form-level Stream_OPEN. The OpenID_ readers
                        ' below take no stream argument, so this has to be assigned before the
                        ' first of them and closed after the last.
                        Stream_OPEN = New FileStream(fileout, FileMode.Open, FileAccess.Read)
                        ' The stream must begin with a marker of HeaderSettings.Length characters
                        ' equal to HeaderSettings; with any other start no section is read, xCount
                        ' stays 0 and nothing is committed.
                        Dim DataKenn As String = OpenID_STR_KENN(HeaderSettings.Length)
                        If DataKenn = HeaderSettings Then
                            ' Each section begins with a Boolean flag. When the flag is False the
                            ' section body is skipped and the next read is taken as the next
                            ' section's flag, so a section is either read completely or not at
                            ' all. This first counted section holds the main window settings.
                            Dim ib As Boolean = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False
                                AS1.f1_DataEditXml = OpenID_STR()
                                AS1.f1_DataIndex = OpenID_STR()
                                AS1.f1_DataTree = OpenID_STR()
                                AS1.f1_ExportFolder = OpenID_STR()
                                ' Reads assigned only to SetSP consume values that are not stored
                                ' anywhere; removing any of them would shift every later field by
                                ' one position.
                                Dim SetSP As String = OpenID_STR()
                                AS1.f1_DialogLastFile = OpenID_STR()
                                SetSP = OpenID_STR()
                                ' Only a non-empty value replaces ListCalIndex, and that global is
                                ' set at once rather than through AS1, so it keeps the new value
                                ' even when the load is not committed.
                                SetSP = OpenID_STR()
                                If SetSP <> "" Then ListCalIndex = SetSP
                                SetSP = OpenID_STR()
                                ' SetForm14 is converted from the stored text, and an empty value
                                ' means False. Its value decides, right after this section,
                                ' whether four extra f14 window values are present in the stream.
                                If SetSP <> "" Then
                                    SetForm14 = SetSP
                                Else
                                    SetForm14 = False
                                End If
                                SetSP = OpenID_STR()
                                ' Like SetForm14, SetForm99 is set directly, and it decides
                                ' whether the long flagged block near the end of the stream is
                                ' read.
                                If SetSP <> "" Then
                                    SetForm99 = SetSP
                                Else
                                    SetForm99 = False
                                End If


                                SetSP = OpenID_STR()   ' Vorher Form99Dock
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                ' Ten filter entries follow in fixed order, 00 to 09.
                                AS1.f1_Filter00 = OpenID_STR()
                                AS1.f1_Filter01 = OpenID_STR()
                                AS1.f1_Filter02 = OpenID_STR()
                                AS1.f1_Filter03 = OpenID_STR()
                                AS1.f1_Filter04 = OpenID_STR()
                                AS1.f1_Filter05 = OpenID_STR()
                                AS1.f1_Filter06 = OpenID_STR()
                                AS1.f1_Filter07 = OpenID_STR()
                                AS1.f1_Filter08 = OpenID_STR()
                                AS1.f1_Filter09 = OpenID_STR()
                                AS1.f1_FristStart = OpenID_STR()
                                AS1.f1_GrpAllView = OpenID_STR()
                                AS1.f1_GrpIndFilter = OpenID_STR()
                                SetSP = OpenID_STR()
                                AS1.f1_GuideFile = OpenID_STR()
                                AS1.f1_Height = OpenID_STR()
                                AS1.f1_ImportFolder = OpenID_STR()
                                ' When IfNoEdit is True, the current NormetoStringDate is kept, but
                                ' the stored value is still read so the position does not shift.
                                If IfNoEdit = True Then
                                    SetSP = OpenID_STR()
                                    AS1.f1_NormetoStringDate = Grund.ASet.f1_NormetoStringDate
                                Else
                                    AS1.f1_NormetoStringDate = OpenID_STR()
                                End If
                                AS1.f1_LastFileSet = OpenID_STR()
                                ' Main window position, split and state values follow in a fixed
                                ' order and are taken as read, even when empty.
                                AS1.f1_Left = OpenID_STR()
                                AS1.f1_ListGrpIconSize = OpenID_STR()
                                AS1.f1_ListGrpSort = OpenID_STR()
                                AS1.f1_ListGrpSortAZ = OpenID_STR()
                                AS1.f1_ScreenFolder = OpenID_STR()
                                AS1.f1_Split1 = OpenID_STR()
                                AS1.f1_Split2 = OpenID_STR()
                                AS1.f1_Top = OpenID_STR()
                                AS1.f1_TreeDetails = OpenID_STR()
                                AS1.f1_Width = OpenID_STR()
                                AS1.f1_WindowState = OpenID_STR()
                                AS1.f1_WindowMax = OpenID_STR()
                                AS1.f1_DarkMode = OpenID_STR()
                                AS1.f1_Printer = OpenID_STR()
                                ' Same as NormetoStringDate: the current Startup value is kept, but
                                ' the stored one is still consumed.
                                If IfNoEdit = True Then
                                    SetSP = OpenID_STR()
                                    AS1.f1_Startup = Grund.ASet.f1_Startup
                                Else
                                    AS1.f1_Startup = OpenID_STR()
                                End If


                                If BackValue = True Then
                                    AS1.f1_FotoExpoFolder = OpenID_STR()


                                    ' ZuVerFile is assigned directly, not through AS1, so like
                                    ' ListCalIndex it changes even when the load is later
                                    ' rejected.
                                    ZuVerFile = OpenID_STR()

                                    ' This variable is reused below as a scratch string for
                                    ' several fields; here it carries the value that sets KeyFADR.
                                    Dim LastOpenID As String = OpenID_STR()

                                    ' Example: a stored "1200" passes Grund.IsZahl and CInt gives
                                    ' 1200, so KeyFADR becomes True; "999", an empty string or
                                    ' non-numeric text leave it False.
                                    If Grund.IsZahl(LastOpenID) = True Then
                                        If CInt(LastOpenID) >= 1000 Then
                                            KeyFADR = True
                                        End If
                                    End If

                                    ' f1_LastOpenDate and f1_OldVersion are taken as read, even
                                    ' when empty.
                                    AS1.f1_LastOpenDate = OpenID_STR()

                                    AS1.f1_OldVersion = OpenID_STR()
                                    ' An empty value gives f1_ToOld = False; any other text is
                                    ' assigned as read.
                                    LastOpenID = OpenID_STR() : If LastOpenID = "" Then AS1.f1_ToOld = False Else AS1.f1_ToOld = LastOpenID
                                    AS1.f16_Color = OpenID_STR()
                                    ' For this field and for the text-adapt and title fields
                                    ' below, an empty value keeps what AS1 already held instead of
                                    ' overwriting it with an empty string.
                                    LastOpenID = OpenID_STR() : If LastOpenID <> "" Then AS1.f1_Direkt = LastOpenID


                                    AS1.f7_Status6 = OpenID_STR()
                                    AS1.f7_Status7 = OpenID_STR()
                                    AS1.f7_Status8 = OpenID_STR()
                                    ' Empty status colours fall back to fixed names, so Status6 to
                                    ' Status8 always end up with a colour name even when the
                                    ' stored values are empty.
                                    If AS1.f7_Status6 = "" Then AS1.f7_Status6 = "Blau"
                                    If AS1.f7_Status7 = "" Then AS1.f7_Status7 = "Eisblau"
                                    If AS1.f7_Status8 = "" Then AS1.f7_Status8 = "Beige"

                                    LastOpenID = OpenID_STR() : If LastOpenID <> "" Then AS1.f1_TextAdapt = LastOpenID

                                    ' The title texts for database, backup and program each change
                                    ' only when their stored text is non-empty.
                                    LastOpenID = OpenID_STR() : If LastOpenID <> "" Then AS1.f1_TitleDB = LastOpenID
                                    LastOpenID = OpenID_STR() : If LastOpenID <> "" Then AS1.f1_TitleBkp = LastOpenID
                                    LastOpenID = OpenID_STR() : If LastOpenID <> "" Then AS1.f1_TitleExe = LastOpenID

                                    ' Five trailing values of the first section are read and
                                    ' thrown away before the optional f14 values.
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                End If
                            End If
                            ' This block has no flag of its own and does not add to xCount. It is
                            ' present only when the SetForm14 value read above is True, and
                            ' reading it when it is absent would misalign every later section.
                            If SetForm14 And BackValue = True Then
                                Dim SetSP As String = OpenID_STR()
                                AS1.f14_Width = OpenID_STR()
                                AS1.f14_Height = OpenID_STR()
                                SetSP = OpenID_STR()
                            End If
                            ' Second counted section: document and photo folders, the f2 window
                            ' size, and the photo list sort.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False
                                AS1.f2_DocsFolder = OpenID_STR()
                                AS1.f2_FotoFolder = OpenID_STR()
                                AS1.f2_Width = OpenID_STR()
                                AS1.f2_Height = OpenID_STR()
                                If BackValue = True Then
                                    Dim SetSP As String = OpenID_STR()
                                    ' An empty sort value is replaced by 0.
                                    If SetSP <> "" Then
                                        AS1.f2_FotoListSort = SetSP
                                    Else
                                        AS1.f2_FotoListSort = 0
                                    End If

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                End If
                            End If
                            ' Third counted section: the f21 window size, four values read and
                            ' thrown away, then f18_DonateRndZZ, which is changed only when its
                            ' stored text is non-empty.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False
                                AS1.f21_Height = OpenID_STR()
                                AS1.f21_Width = OpenID_STR()
                                Dim SetSP As String
                                If BackValue = True Then
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                End If
                                SetSP = OpenID_STR()
                                If SetSP <> "" Then
                                    AS1.f18_DonateRndZZ = SetSP
                                End If
                            End If
                            ' Fourth counted section: twenty f26 values in fixed order, followed
                            ' by values whose meaning depends on KeyFADR.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False
                                Dim SetSP As String
                                AS1.f26_Head = OpenID_STR()
                                AS1.f26_Data = OpenID_STR()
                                AS1.f26_Grp = OpenID_STR()
                                AS1.f26_Links = OpenID_STR()
                                AS1.f26_Bank = OpenID_STR()
                                AS1.f26_Bem = OpenID_STR()
                                AS1.f26_Foto = OpenID_STR()
                                AS1.f26_Office = OpenID_STR()
                                AS1.f26_Other = OpenID_STR()
                                AS1.f26_Privat = OpenID_STR()
                                AS1.f26_ZA = OpenID_STR()
                                AS1.f26_ZB = OpenID_STR()
                                AS1.f26_ZC = OpenID_STR()
                                AS1.f26_Sort = OpenID_STR()
                                AS1.f26_Gray = OpenID_STR()
                                AS1.f26_Sta = OpenID_STR()
                                AS1.f26_Date = OpenID_STR()
                                AS1.f26_Page = OpenID_STR()
                                AS1.f26_BigFont = OpenID_STR()
                                AS1.f26_Water = OpenID_STR()
                                If BackValue = True Then
                                    ' KeyFADR from the first section decides what these two
                                    ' positions mean. Both are read in either branch, so the
                                    ' stream position afterwards is the same.
                                    If KeyFADR = True Then
                                        AS1.f26_Alias = OpenID_STR()
                                        AS1.f26_Water45 = OpenID_STR()
                                    Else
                                        SetSP = OpenID_STR()
                                        SetSP = OpenID_STR()
                                    End If
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR() 'Width
                                    ' The f28 window size is taken only when non-empty, so an
                                    ' empty stored value keeps the size AS1 already had.
                                    If SetSP <> "" Then AS1.f28_Width = SetSP
                                    SetSP = OpenID_STR() 'Height
                                    If SetSP <> "" Then AS1.f28_Height = SetSP
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                End If
                            End If

                            ' Fifth counted section: eight values thrown away, the ten-entry
                            ' search history f3_search00 to f3_search09, and the current search
                            ' string.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False
                                Dim SetSP As String
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                AS1.f3_search00 = OpenID_STR()
                                AS1.f3_search01 = OpenID_STR()
                                AS1.f3_search02 = OpenID_STR()
                                AS1.f3_search03 = OpenID_STR()
                                AS1.f3_search04 = OpenID_STR()
                                AS1.f3_search05 = OpenID_STR()
                                AS1.f3_search06 = OpenID_STR()
                                AS1.f3_search07 = OpenID_STR()
                                AS1.f3_search08 = OpenID_STR()
                                AS1.f3_search09 = OpenID_STR()
                                AS1.f3_SearchString = OpenID_STR()
                                ' Three values between the search string and f3_printsearch are
                                ' read and thrown away.
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                SetSP = OpenID_STR()
                                AS1.f3_printsearch = OpenID_STR()
                                If BackValue = True Then

                                    ' Eight more values are consumed before the f32 and f33 block.
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    ' Each f32 and f33 value is assigned only when its stored text
                                    ' is non-empty, so empty entries keep what AS1 already held.
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_FavFolder = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_Sort = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_Left = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_Top = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_Width = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_Height = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_SplitterDistance = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_Collaps = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_CSVFolder = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f32_ViewList = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f33_Width = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f33_Height = SetSP

                                End If

                            End If
                            ' Sixth counted section: the f4 window and the contact export
                            ' settings.
                            ib = OpenID_BOL() : If BackValue And ib = True Then

                                xCount += 1
                                ib = False

                                AS1.f4_Height = OpenID_STR()
                                AS1.f4_ListView = OpenID_STR()
                                AS1.f4_Width = OpenID_STR()
                                AS1.f4_VcfArt = OpenID_STR()
                                ' f4_VcfArt is clamped into the range 1 to 2: a stored 0 becomes
                                ' 1, a stored 3 becomes 2, and 1 or 2 stay unchanged.
                                If AS1.f4_VcfArt > 2 Then AS1.f4_VcfArt = 2
                                If AS1.f4_VcfArt < 1 Then AS1.f4_VcfArt = 1
                                AS1.f4_VcfOne = OpenID_STR()
                                AS1.f4_CsvTrenner = OpenID_STR()

                                If BackValue = True Then
                                    Dim SetSP As String
                                    ' Empty stored text keeps the values AS1 already held for
                                    ' VcfVer and VcfFoto.
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f4_VcfVer = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f4_VcfFoto = SetSP
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                End If
                            End If
                            ' Seventh counted section: ten f42 values followed by five values that
                            ' are read and thrown away.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False


                                AS1.f42_Bank = OpenID_STR()
                                AS1.f42_DataGrp = OpenID_STR()
                                AS1.f42_Foto = OpenID_STR()
                                AS1.f42_Links = OpenID_STR()
                                AS1.f42_Office = OpenID_STR()
                                AS1.f42_Other = OpenID_STR()
                                AS1.f42_Privat = OpenID_STR()
                                AS1.f42_ZA = OpenID_STR()
                                AS1.f42_ZB = OpenID_STR()
                                AS1.f42_ZC = OpenID_STR()
                                If BackValue = True Then
                                    Dim SetSP As String
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                End If

                            End If
                            ' Eighth counted section: the f44 window size and five values that are
                            ' read and thrown away.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False
                                AS1.f44_height = OpenID_STR()
                                AS1.f44_Width = OpenID_STR()
                                If BackValue = True Then
                                    Dim SetSP As String
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                End If

                            End If
                            ' Ninth counted section: the f5 window size and five values that are
                            ' read and thrown away.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False
                                AS1.f5_Height = OpenID_STR()
                                AS1.f5_Width = OpenID_STR()
                                If BackValue = True Then
                                    Dim SetSP As String
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                End If

                            End If
                            ' Tenth counted section: the f51 list sort settings and size; the
                            ' stored left and top positions are read but not assigned.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False

                                AS1.f51_Height = OpenID_STR()
                                AS1.f51_SortList = OpenID_STR()
                                AS1.f51_SortAs = OpenID_STR()
                                AS1.f51_Row6 = OpenID_STR()
                                AS1.f51_Width = OpenID_STR()
                                If BackValue = True Then
                                    Dim SetSP As String
                                    SetSP = OpenID_STR() 'Left
                                    SetSP = OpenID_STR() 'Top
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                End If

                            End If

                            ' Eleventh counted section, the largest: the f7 option checkboxes,
                            ' external entries, custom fields, status names and backup settings,
                            ' all read in one fixed order.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False
                                AS1.f7_chkAge = OpenID_STR()
                                AS1.f7_chkAES256 = OpenID_STR()
                                AS1.f7_chkBank = OpenID_STR()
                                AS1.f7_chkBem = OpenID_STR()
                                AS1.f7_chkBlatt = OpenID_STR()
                                AS1.f7_chkClient = OpenID_STR()
                                AS1.f7_chkClip = OpenID_STR()
                                AS1.f7_chkColorReg = OpenID_STR()
                                AS1.f7_chkDirekt = OpenID_STR()
                                AS1.f7_chkDragDrop = OpenID_STR()
                                AS1.f7_chkFastMouse = OpenID_STR()
                                AS1.f7_chkFilter = OpenID_STR()
                                AS1.f7_chkCoFont = OpenID_STR()
                                AS1.f7_chkGebOut = OpenID_STR()
                                AS1.f7_chkGeburt = OpenID_STR()
                                AS1.f7_chk_Col12 = OpenID_STR()
                                AS1.f7_chk_Col9 = OpenID_STR()
                                AS1.f7_chk_Col11 = OpenID_STR()
                                AS1.f7_chk_Col8 = OpenID_STR()
                                AS1.f7_chkGS = OpenID_STR()
                                AS1.f7_chkHeader = OpenID_STR()
                                AS1.f7_chkQuickInfo = OpenID_STR()
                                AS1.f7_chkLastFile = OpenID_STR()
                                AS1.f7_chkList = OpenID_STR()
                                AS1.f7_chkMenu = OpenID_STR()
                                AS1.f7_chkLines = OpenID_STR()
                                AS1.f7_ChkPlusMinus = OpenID_STR()
                                AS1.f7_ChkFotoAni = OpenID_STR()
                                AS1.f7_ChkUpdate = OpenID_STR()
                                AS1.f7_ChkMark = OpenID_STR()
                                AS1.f7_chkMini = OpenID_STR()
                                AS1.f7_chkNetInfo = OpenID_STR()
                                AS1.f7_chkNoInfo = OpenID_STR()
                                AS1.f7_chkPaste = OpenID_STR()
                                AS1.f7_ChkRowColor = OpenID_STR()
                                AS1.f7_chkStatus = OpenID_STR()
                                AS1.f7_chkStern = OpenID_STR()
                                AS1.f7_chkSuspend = OpenID_STR()
                                AS1.f7_chkSymbol = OpenID_STR()
                                AS1.f7_chkSymReg2 = OpenID_STR()
                                AS1.f7_chkTask = OpenID_STR()
                                AS1.f7_chkTrash = OpenID_STR()
                                AS1.f7_chkTrashNO = OpenID_STR()
                                AS1.f7_chkTreeRight = OpenID_STR()
                                AS1.f7_chkUpper = OpenID_STR()
                                AS1.f7_chkUrlShort = OpenID_STR()
                                AS1.f7_chkWav = OpenID_STR()
                                AS1.f7_chkZA = OpenID_STR()
                                AS1.f7_chkZB = OpenID_STR()
                                AS1.f7_chkZC = OpenID_STR()
                                AS1.f7_chkZufall = OpenID_STR()
                                AS1.f7_Extern0 = OpenID_STR()
                                AS1.f7_Extern1 = OpenID_STR()
                                AS1.f7_Extern2 = OpenID_STR()
                                AS1.f7_Extern3 = OpenID_STR()
                                AS1.f7_Extern4 = OpenID_STR()


                                ' Empty external entries fall back to the Grund.ExternUrl values;
                                ' slot 1 takes its fallback from Grund.ExternUrla.
                                If AS1.f7_Extern0 = "" Then AS1.f7_Extern0 = Grund.ExternUrl0
                                If AS1.f7_Extern1 = "" Then AS1.f7_Extern1 = Grund.ExternUrla
                                If AS1.f7_Extern2 = "" Then AS1.f7_Extern2 = Grund.ExternUrl2
                                If AS1.f7_Extern3 = "" Then AS1.f7_Extern3 = Grund.ExternUrl3
                                If AS1.f7_Extern4 = "" Then AS1.f7_Extern4 = Grund.ExternUrl4



                                ' The six custom fields are stored as six names followed by six
                                ' type values, not as name and type pairs.
                                AS1.f7_Field1 = OpenID_STR()
                                AS1.f7_Field2 = OpenID_STR()
                                AS1.f7_Field3 = OpenID_STR()
                                AS1.f7_Field4 = OpenID_STR()
                                AS1.f7_Field5 = OpenID_STR()
                                AS1.f7_Field6 = OpenID_STR()
                                AS1.f7_FieldTyp1 = OpenID_STR()
                                AS1.f7_FieldTyp2 = OpenID_STR()
                                AS1.f7_FieldTyp3 = OpenID_STR()
                                AS1.f7_FieldTyp4 = OpenID_STR()
                                AS1.f7_FieldTyp5 = OpenID_STR()
                                AS1.f7_FieldTyp6 = OpenID_STR()
                                AS1.f7_GebTage = OpenID_STR()
                                AS1.f7_SetRows = OpenID_STR()
                                AS1.f7_TabShow = OpenID_STR()
                                AS1.f7_Status0 = OpenID_STR()
                                AS1.f7_Status1 = OpenID_STR()
                                AS1.f7_Status2 = OpenID_STR()
                                AS1.f7_Status3 = OpenID_STR()
                                AS1.f7_Status4 = OpenID_STR()
                                AS1.f7_Status5 = OpenID_STR()
                                AS1.f1_NameBezDB = OpenID_STR()
                                ' One value between the database name and f7_chkFolUnder is read
                                ' and thrown away.
                                Dim SetSP As String = OpenID_STR
                                AS1.f7_chkFolUnder = OpenID_STR()
                                AS1.f7_CalView = OpenID_STR()
                                AS1.f7_Cal7DaysStart = OpenID_STR()
                                AS1.f7_BackupFolder = OpenID_STR()
                                ' The backup count and the backup switch keep their previous
                                ' values when their stored text is empty.
                                SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_BackupAnz = SetSP
                                SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_BackNO = SetSP
                                ' For a non-portable setup with an existing backup folder, the
                                ' backup switch is forced to False whatever was stored; in a
                                ' portable setup, or when the folder is missing, the stored value
                                ' stands.
                                If Grund.DataPortable = False And Directory.Exists(AS1.f7_BackupFolder) Then AS1.f7_BackNO = False


                                If BackValue = True Then
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_chkMarkExplorer = SetSP

                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_USBKeyFolder = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_SafeAll = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_StartAni = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_DeathYear = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_RgbBar = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_ABC_Mark = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_Gitter = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_Skin = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_RenameNode = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_OFFLINE = SetSP
                                    ' The position between f7_OFFLINE and f7_SuperStart is read
                                    ' and thrown away.
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_SuperStart = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_SetDetail = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_FavView = SetSP
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                End If
                            End If
                            ' Twelfth counted section: the backup folder, count and switch again.
                            ' Non-empty values here replace those read in the previous section,
                            ' and the portable and folder check above is not applied to them.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False

                                Dim SetSP As String
                                SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_BackupFolder = SetSP
                                SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_BackupAnz = SetSP
                                SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f7_BackNO = SetSP
                                If BackValue = True Then
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                End If

                            End If
                            ' Thirteenth counted section: the calendar options, then the f99
                            ' window placement.
                            ib = OpenID_BOL() : If BackValue And ib = True Then

                                xCount += 1
                                ib = False

                                Dim SetSP As String
                                AS1.f8_CalGeb = OpenID_STR()
                                AS1.f8_CalKW = OpenID_STR()
                                AS1.f8_CalFest = OpenID_STR()
                                AS1.f8_CalStartDate = OpenID_STR()
                                AS1.f8_CalTermin = OpenID_STR()
                                AS1.f8_CalHeute = OpenID_STR()
                                AS1.f8_CalErster = OpenID_STR()
                                AS1.f8_CalUserStartDate = OpenID_STR()
                                AS1.f8_CalAnzDays = OpenID_STR()
                                AS1.f8_CalAnzHeute = OpenID_STR()
                                AS1.f8_CalSymbol = OpenID_STR()
                                ' One value between f8_CalSymbol and f8_MonatTag is read and
                                ' thrown away.
                                SetSP = OpenID_STR()
                                AS1.f8_MonatTag = OpenID_STR()
                                AS1.f8_MonatTagEnde = OpenID_STR()
                                AS1.f8_Moon = OpenID_STR()
                                AS1.f8_CalWidth = OpenID_STR()
                                ' An empty calendar width becomes "Standard".
                                If AS1.f8_CalWidth = "" Then AS1.f8_CalWidth = "Standard"


                                If BackValue = True Then
                                    ' The f99 position and size are taken only when non-empty.
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f99_Left = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f99_Top = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f99_Width = SetSP
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f99_Height = SetSP
                                    ' Both assignments belong to the Then part of this single-line
                                    ' If. A non-empty value updates AS1.f99_Dock and copies it to
                                    ' Grund.Form99Dock. An empty one sets Grund.Form99Dock to 0
                                    ' and leaves AS1.f99_Dock as it was. Grund.Form99Dock changes
                                    ' at once, not at the commit.
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f99_Dock = SetSP : Grund.Form99Dock = AS1.f99_Dock Else Grund.Form99Dock = 0
                                    SetSP = OpenID_STR() : If SetSP <> "" Then AS1.f8_AlleXXMonate = SetSP

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()


                                End If

                            End If
                            ' Fourteenth and last counted section: the f92 window bounds, then six
                            ' values that are read and thrown away.
                            ib = OpenID_BOL() : If BackValue And ib = True Then
                                xCount += 1
                                ib = False

                                AS1.f92_Height = OpenID_STR()
                                AS1.f92_Left = OpenID_STR()
                                AS1.f92_Top = OpenID_STR()
                                AS1.f92_Width = OpenID_STR()
                                ' The fifth f92 value is read but not assigned.
                                Dim SetSP As String = OpenID_STR()

                                If BackValue = True Then
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                End If
                            End If
                            ' Block controlled by SetForm99 from the first section: a flag
                            ' followed by sixty values in fifteen groups of four, all read and
                            ' thrown away. It does not add to xCount.
                            If SetForm99 = True Then
                                ib = OpenID_BOL() : If BackValue And ib = True Then
                                    Dim SetSP As String
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()
                                    SetSP = OpenID_STR()

                                End If
                            End If
                            ' Called once every section has been read, while Stream_OPEN is still
                            ' open and before the commit check.
                            DataBase_Open6400_ZulList()
                            ' When the last-file option is off, both statements on this
                            ' single-line If run. The list size is set to 16, and Grund.ZuVer is
                            ' re-dimensioned without Preserve, giving indices 0 to 16 and dropping
                            ' its previous contents. The test reads AS1, so it applies even if the
                            ' commit below is refused.
                            If AS1.f7_chkLastFile = False Then Grund.ZuAnz = 16 : ReDim Grund.ZuVer(Grund.ZuAnz)


                            ' The commit: only with no recorded error and all fourteen counted
                            ' flags True does AS1 become Grund.ASet and the function return True.
                            ' With, for example, 13 sections present, both the assignment and the
                            ' True result are skipped.
                            If Err.Number = 0 And xCount = 14 Then Grund.ASet = AS1 : Setting_OpenAsByte = True
                        End If
                        ' The stream is closed whether or not the header matched, so fileout is no
                        ' longer held open when it is deleted below.
                        Stream_OPEN.Flush() : Stream_OPEN.Close()

                    End If

                End If

                ' Both working files are removed on every path through the encrypted branch,
                ' including a failed decryption or a wrong header, so the decoded settings do not
                ' stay in Grund.TempFolder.
                Grund.SafeDelete(filein)
                Grund.SafeDelete(fileout)
            End If
        End If

        ' Ends the Resume Next error handling before the function returns.
        On Error GoTo 0
    End Function

End Class
