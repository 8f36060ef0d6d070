' Runs the blinking hint animations and the photo list of Form2 on the UI thread. Three async
' loops are started without being awaited. They toggle control visibility or a ListView item's
' image on Task.Delay timers, and they stop on shared flags (zzName, AniBreakRun/AniBreakESC,
' AniF_Run/AniF_Exit) that other code can set. ListFoto_Folder scans the configured photo folder
' into the 1-based FF array and sorts it by the configured key. It then fills ListPro in small
' batches with short pauses so the form stays responsive, selects the photo recorded in
' DATA(DataIndex) and starts blinking LabLeft through Animation_AddFoto.
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.IO

Partial Public Class Form2
    Inherits Form


#Region "/ OhneS Schiff anzeigen/verstecken /"
    ''' <summary>
    ''' Blinks the three Bez labels and LabelInfo, hidden for 400 ms and then shown for 2800 ms,
    ''' with zzName holding which half comes next. The loop ends with all four hidden once FileText
    ''' and Text02 both hold text, and that check only runs after each delay.
    ''' </summary>
    Private Async Sub Animation_NameStern()
        Do
            If zzName = True Then
                Await Task.Delay(400)
                Bez090.Visible = True
                Bez092.Visible = True
                Bez094.Visible = True
                LabelInfo.Visible = True
                LabelInfo.BringToFront()
                zzName = False
            Else
                Await Task.Delay(2800)
                Bez090.Visible = False
                Bez092.Visible = False
                Bez094.Visible = False
                LabelInfo.Visible = False
                zzName = True
            End If

            If FileText.Text <> "" And Text02.Text <> "" Then
                Bez090.Visible = False
                Bez092.Visible = False
                Bez094.Visible = False
                LabelInfo.Visible = False
                Exit Do
            End If
        Loop
    End Sub


#End Region

#Region "/ Schrift Animation /"
    ''' <summary>
    ''' Blinks the list item at ListFeldIndex - 1 between the last two images of RegisterImages.
    ''' AniBreakRun keeps a second call from starting another loop while one is running.
    ''' </summary>
    Private Async Sub Animation_ListFeld()
        If ListFeldIndex > 0 And AniBreakRun = False Then
            AniBreakRun = True
            AniBreakItem = True
            ListFeld.Items(ListFeldIndex - 1).ImageIndex = RegisterImages.Images.Count - 2
            ' Each 40 ms tick adds 12 to AniZZ while the second-to-last image shows and 24 while
            ' the last one shows, and reaching 100 swaps the image. So the second-to-last stays
            ' about 9 ticks (108, about 360 ms) and the last about 5 ticks (120, about 200 ms).
            Do Until AniBreakESC = True
                Select Case AniBreakItem
                    Case False
                        AniZZ = AniZZ + 24
                    Case True
                        AniZZ = AniZZ + 12
                End Select

                If AniZZ >= 100 And AniBreakESC = False Then
                    AniZZ = 0
                    If ListFeld.Items.Count > 0 And AniBreakESC = False Then
                        If ListFeldIndex > 0 And AniBreakESC = False Then
                            Select Case AniBreakItem
                                Case False
                                    ListFeld.Items(ListFeldIndex - 1).ImageIndex = RegisterImages.Images.Count - 2
                                    AniBreakItem = True
                                Case True
                                    ListFeld.Items(ListFeldIndex - 1).ImageIndex = RegisterImages.Images.Count - 1
                                    AniBreakItem = False
                            End Select
                        Else
                            ' ListFeldIndex dropped to 0, so the loop ends by itself; setting
                            ' AniBreakESC from outside ends it the same way.
                            AniBreakESC = True
                            AniZZ = 0
                            Exit Do
                        End If
                    End If
                End If
                Await Task.Delay(40)
            Loop
            AniBreakRun = False
        End If
        ' The stop flag is cleared on every exit, including when the guard above failed, so the
        ' next call starts with it False.
        AniBreakESC = False
    End Sub

#End Region

#Region "/ FotoLabel kurz aufleuchten lassen, wenn neues Fotos angefügt wird /"
    ''' <summary>
    ''' Generation counter: each call of Animation_AddFoto increments it. A loop whose captured
    ''' value no longer matches after a delay exits, so only the newest call keeps blinking.
    ''' </summary>
    Private AniF_Run As Integer

    Private Async Sub Animation_AddFoto()
        LabLeft.Visible = False
        AniF_Run = AniF_Run + 1
        Dim myRun As Integer = AniF_Run
        Do
            ' AniF_ZZ chooses the half: either the label stays hidden for 400 ms and then shows,
            ' or it stays visible for 1000 ms and then hides. AniF_Exit ends the loop with the
            ' label hidden.
            If AniF_ZZ = True Then
                Await Task.Delay(400)
                If myRun <> AniF_Run Then Exit Do
                LabLeft.Visible = True
                AniF_ZZ = False
                If AniF_Exit = True Then
                    LabLeft.Visible = False
                    Exit Do
                End If
            Else
                Await Task.Delay(1000)
                If myRun <> AniF_Run Then Exit Do
                AniF_ZZ = True
                LabLeft.Visible = False
                If AniF_Exit = True Then
                    LabLeft.Visible = False
                    Exit Do
                End If
            End If
        Loop
    End Sub


#End Region


#Region "/ FotoList /"
    ''' <summary>
    ''' One entry per accepted photo file; here FsOrgFile always equals FsName and FsFotoTyp is
    ''' always 0.
    ''' </summary>
    Private Structure FOTZZ             'Struktur mit allen Fotos des Order 
        Dim FsDate As DateTime
        Dim FsName As String
        Dim FsOrgFile As String
        Dim FsFotoTyp As Integer
        Dim FsFullPathFile As String
        Dim FsLenght As Long
    End Structure

    ''' <summary>
    ''' Rebuilds ListPro from Grund.ASet.f2_FotoFolder when that folder exists and Grund.Form2View
    ''' is set; otherwise it only hides PanelPro. isStartFull is set in both cases.
    ''' </summary>
    Private Async Sub ListFoto_Folder()
        LabInfoLoad.Location = PanelPro.Location
        LabInfoLoad.Size = PanelPro.Size
        If Directory.Exists(Grund.ASet.f2_FotoFolder) And Grund.Form2View Then
            Debug.Print(" |ListFoto_Folder")
            ' Stops any running LabLeft blink before the rebuild. If FotoListFolderESC is set
            ' during one of the awaits below, the scan and the fill are aborted.
            AniF_Exit = True
            FotoListFolderESC = False
            LabInfoLoad.Visible = True
            LabLeft.Visible = False
            IconShow.Image = Nothing
            LabPro.Text = ""
            FotoIndex = 0
            ListPro.Items.Clear()
            ListPro.ContextMenuStrip = Nothing
            ListPro.Tag = Grund.ASet.f2_FotoFolder
            ListPro.Items.Clear()
            Dim ISTfolder As String = Grund.RemBackS(Grund.ASet.f2_FotoFolder)
            Dim DirInfo As DirectoryInfo = New DirectoryInfo(ISTfolder)
            Dim FileFoto As FileInfo() = DirInfo.GetFiles("*.*")
            Dim FileN As FileInfo
            FFAnz = 0
            Dim ZZFotoLoadPause As Integer
            ' FF is 1-based: slot 0 stays empty and FFAnz is incremented before each store, so
            ' FFAnz is both the count and the last index.
            ReDim FF(FFAnz)
            For Each FileN In FileFoto
                Dim ext As String = Grund.ExtOnly(FileN.Name, True).ToLower
                Select Case ext
                    Case "jpg", "jpeg", "png", "tif", "bmp"
                        ' Auslesen der Datei-Eigenschaften
                        If FileN.Length > 8000 Then     ' Platzhalter-Icon´s raus nehmen
                            FFAnz = FFAnz + 1
                            ReDim Preserve FF(FFAnz)
                            FF(FFAnz).FsDate = FileN.LastWriteTime
                            FF(FFAnz).FsName = FileN.Name
                            FF(FFAnz).FsOrgFile = FileN.Name
                            FF(FFAnz).FsFullPathFile = FileN.FullName
                            FF(FFAnz).FsLenght = FileN.Length
                            FF(FFAnz).FsFotoTyp = 0
                            ' Die Fotolist und Bilder einzeln laden um GUI reakti zu halten.
                            ZZFotoLoadPause = ZZFotoLoadPause + 1
                            ' After every 40 accepted files the scan yields for 10 ms so the UI
                            ' thread can process messages.
                            If ZZFotoLoadPause = 40 Then
                                ZZFotoLoadPause = 0
                                Await Task.Delay(10)
                            End If
                        End If
                End Select
                ' At most 2000 photos are taken, and the rest of the folder is not scanned.
                If FFAnz >= 2000 Then Exit For      ' maximale ListbookCount
                If FotoListFolderESC = True Then Exit For
            Next
            If FFAnz > 0 Then
                ' The key arrays have FFAnz + 1 slots so Array.Sort reorders FF in step with them.
                ' Slot 0 keeps its default key (0, DateTime.MinValue or Nothing), which sorts
                ' before every real key, so the empty FF(0) stays at index 0.
                Dim MerkNL(FFAnz) As String
                Dim MerkNlDate(FFAnz) As DateTime
                Dim MerkNL_length(FFAnz) As Long
                ' A value of 1 sorts by size and 2 by date, both largest or newest first; any
                ' other value sorts by name ascending.
                Select Case Grund.ASet.f2_FotoListSort
                    Case 1 ' sort length DESC
                        For n As Integer = 1 To FFAnz
                            MerkNL_length(n) = FF(n).FsLenght
                        Next
                        Array.Sort(MerkNL_length, FF)
                        ' Reversing only slots 1 to FFAnz turns the ascending order into
                        ' descending while slot 0 stays in place; for example, lengths 9000,
                        ' 20000, 12000 end up as 20000, 12000, 9000.
                        Array.Reverse(FF, 1, FFAnz)

                    Case 2 ' sort DATE DESC
                        For n As Integer = 1 To FFAnz
                            MerkNlDate(n) = FF(n).FsDate
                        Next
                        Array.Sort(MerkNlDate, FF)
                        Array.Reverse(FF, 1, FFAnz)
                    Case Else ' sort name
                        For n As Integer = 1 To FFAnz
                            MerkNL(n) = FF(n).FsName
                        Next
                        Array.Sort(MerkNL, FF)
                End Select
                LabPro.Text = Grund.ASet.f2_FotoFolder & " (" & CStr(FFAnz) & " Fotos)"
                ListPro.BeginUpdate()
                For n As Integer = 1 To FFAnz
                    ZZFotoLoadPause = ZZFotoLoadPause + 1
                    ' The pause counter carries over from the scan, so the first 10 ms yield may
                    ' come before 20 items; after that it comes every 20 items.
                    If ZZFotoLoadPause = 20 Then
                        ZZFotoLoadPause = 0
                        Await Task.Delay(10)
                    End If
                    Dim FotoLvItem As ListViewItem
                    FotoLvItem = New ListViewItem({FF(n).FsName, ByteToKB(FF(n).FsLenght), Format(FF(n).FsDate, "dd.MM.yyyy")}, 0)
                    ' Tag holds the item's 1-based index into FF, and the tooltip holds the full
                    ' path.
                    FotoLvItem.Tag = n
                    FotoLvItem.ToolTipText = FF(n).FsFullPathFile
                    Dim ShowFoto As ListViewItem = FotoLvItem
                    ListPro.Items.AddRange(New ListViewItem() {ShowFoto})
                    If FotoListFolderESC = True Then Exit For
                Next
                If ListPro.Items.Count > 0 Then
                    ListPro.Columns(0).Width = 140
                    ' Width -1 fits the column to its longest item and -2 to its header, and the
                    ' last column then fills the remaining width.
                    ListPro.Columns(1).Width = -1
                    ListPro.Columns(2).Width = -2
                End If
                ListPro.EndUpdate()
                If FotoListFolderESC = False Then
                    If ListPro.Items.Count > 0 Then
                        FotoIndex = 1
                        ListPro.ContextMenuStrip = ContextFO
                        Dim z As Integer
                        z = 0
                        If DATA(DataIndex).FotoOrgFile IsNot Nothing Then
                            If DATA(DataIndex).FotoOrgFile <> "" Then
                                ' z becomes the 1-based position of the item whose name equals
                                ' DATA(DataIndex).FotoOrgFile, or 0 when none matches; with
                                ' duplicate names the last match wins.
                                For n As Integer = 0 To ListPro.Items.Count - 1
                                    If ListPro.Items(n).SubItems(0).Text = DATA(DataIndex).FotoOrgFile Then z = n + 1
                                Next
                            End If
                        End If
                        If z > 0 Then
                            ListPro.Items(z - 1).Selected = True
                            ListPro.Items(z - 1).Focused = True
                            ListPro.Items(z - 1).EnsureVisible()
                            ListPro.Focus()
                        Else
                            ' Without a match the first photo is selected, but the list does not
                            ' get focus.
                            ListPro.Items(0).Selected = True
                            ListPro.Items(0).Focused = True
                            ListPro.Items(0).EnsureVisible()
                        End If
                        LabLeft.Visible = True
                        ' AniF_Exit must be cleared before the blink starts, otherwise the new
                        ' loop would end after its first delay.
                        AniF_Exit = False
                        Animation_AddFoto()
                    End If
                End If
            End If
            ' An aborted run hides the panel even if some items were already added.
            If ListPro.Items.Count = 0 Or FotoListFolderESC = True Then
                PanelPro.Visible = False
            Else
                PanelPro.Visible = True
            End If
            LabInfoLoad.Visible = False
        Else    ' Order nicht vorhanden oder Form2View = False
            PanelPro.Visible = False
        End If
        isStartFull = True
    End Sub

#End Region


End Class
