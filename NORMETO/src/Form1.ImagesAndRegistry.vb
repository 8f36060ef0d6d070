' Builds the form's image lists from sprite-sheet resources, writes desktop.ini folder icons and
' an info text into the program's folders, and moves the registry settings to the current key name
' before the data folder path is read. AutoStartRegistry_Open reads the key that
' KeyRegistry_Rename stores in RegistryKey_NORMETO, so it must run after it to see the chosen
' name. Desktop_IconResource_INI then writes into the DataFolder that AutoStartRegistry_Open set.
' DataBase_Imagelist picks sprite rows by ASet.f7_Skin and cuts them through ImageRead_Cut into
' the shared arrays. It then fills DataImages, RegisterImages and ImageListCal, and records
' offsets such as ImageCountNull and ImageCountStart that other code indexes with.
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.IO
Imports System.IO.Compression
Imports System.Net.Mail
Imports System.Drawing.Image
Imports System.Drawing.Bitmap
Imports System.Drawing.Drawing2D
Imports System.Globalization


Partial Public Class Form1


    ''' <summary>
    ''' Rewrites normeto.txt in the data folder. When normeto.dll is beside the exe and neither drive is a
    ''' network drive, it gives each folder a desktop.ini icon: data folder 17, backup 7, and in
    ''' portable mode the link folder 8 and exe folder 18. On Error Resume Next skips any failing
    ''' step and carries on.
    ''' </summary>
    Private Sub Desktop_IconResource_INI() '06.21.000 IconResource
        On Error Resume Next
        Dim InfoTextFile As String = DataFolder & "normeto.txt"

        ' The old text is always removed, so if the database file is missing no normeto.txt
        ' remains afterwards.
        If File.Exists(InfoTextFile) Then File.Delete(InfoTextFile)

        If File.Exists(DataFolder & DataFile) Then
            Dim hFile As Integer = FreeFile()
            ' Record number -1 in the FilePut calls writes at the current position, so each call
            ' appends after the previous one.
            FileOpen(hFile, InfoTextFile, OpenMode.Binary, OpenAccess.Write)
            FilePut(hFile, "Adress Little " & My.Application.Info.Version.ToString + vbCrLf + vbCrLf, -1, False)
            FilePut(hFile, "Manuelle Änderungen der Dateien in diesem Ordner," & vbCrLf & "ziehen unwillkürliche Programmreaktionen nach sich." & vbCrLf, -1, False)
            FilePut(hFile, vbCrLf, -1, False)
            FilePut(hFile, "Datei:          Inhalt:" & vbCrLf, -1, False)
            FilePut(hFile, "normeto.adbx       Ihre komplette Datenbank" & vbCrLf, -1, False)
            FilePut(hFile, "normeto.akal       Termine Ihres Kalenders" & vbCrLf, -1, False)
            FilePut(hFile, "normeto.netw       Netzwerkzugriff (nur beim Programmstart)" & vbCrLf, -1, False)
            FilePut(hFile, "normeto.txt        Diese offene Datei" + vbCrLf + vbCrLf, -1, False)
            FilePut(hFile, vbCrLf, -1, False)
            FilePut(hFile, "© Erika Muster - produkt-web.example", -1, False)
            FileClose(hFile)
        End If

        ' Each folder is handled the same way: the file is rewritten only when the check finds no
        ' desktop.ini already naming this exact dll path and icon index.
        If File.Exists(ExeFolder & "normeto.dll") And Not DataNetDriveExe And Not DataNetDrive Then
            Dim IcoFile As String = DataFolder & "desktop.ini"
            Dim IcoText As String

            If Directory.Exists(DataFolder) Then '^Datenbank

                IcoText = ExeFolder & "normeto.dll,17"
                If Desktop_IconResource_DllPathCheck(IcoFile, IcoText) = False Then

                    ' An existing desktop.ini is usually Hidden and System, and .NET refuses to
                    ' overwrite such a file for writing, so it is deleted first.
                    If File.Exists(IcoFile) Then File.Delete(IcoFile)

                    Dim ADRLdi As New DirectoryInfo(DataFolder)
                    ' Windows only honours desktop.ini in a folder marked System or ReadOnly.
                    ' Assigning the attributes this way replaces any others the folder had.
                    ADRLdi.Attributes = FileAttributes.System Or FileAttributes.Directory
                    Dim ADRLencode As System.Text.Encoding = System.Text.Encoding.Default
                    Dim ADRLw As New System.IO.StreamWriter(IcoFile, False, ADRLencode)
                    Dim ADRLtext As String = "[.ShellClassInfo]" & vbCrLf
                    ADRLtext += "IconResource=" & ExeFolder & "normeto.dll,17" + vbCrLf
                    ADRLtext += "IconFile=" & ExeFolder & "normeto.dll" + vbCrLf
                    ADRLtext += "IconIndex=17" + vbCrLf
                    ADRLtext += "[ViewState]" + vbCrLf
                    ADRLtext += "Mode=" + vbCrLf
                    ADRLtext += "Vid=" + vbCrLf
                    ADRLtext += "FolderType=Documents"
                    ADRLw.WriteLine(ADRLtext)
                    ADRLw.Close()
                    ' Marking the file Hidden and System keeps Explorer from listing it in the
                    ' folder.
                    File.SetAttributes(IcoFile, FileAttributes.Hidden Or FileAttributes.System Or FileAttributes.Archive)
                End If
            End If

            If ASet.f7_BackupFolder <> "" Then '^BackupFolder
                Dim BupPath As String = AddBackS(ASet.f7_BackupFolder) & "desktop.ini"

                If Directory.Exists(AddBackS(ASet.f7_BackupFolder)) Then

                    IcoText = ExeFolder & "normeto.dll,7"
                    If Desktop_IconResource_DllPathCheck(BupPath, IcoText) = False Then

                        If File.Exists(BupPath) Then File.Delete(BupPath)

                        Dim ADRLdi As New DirectoryInfo(ASet.f7_BackupFolder)
                        ADRLdi.Attributes = FileAttributes.System Or FileAttributes.Directory
                        Dim ADRLencode As System.Text.Encoding = System.Text.Encoding.Default
                        Dim ADRLw As New System.IO.StreamWriter(BupPath, False, ADRLencode)
                        Dim ADRLtext As String = "[.ShellClassInfo]" & vbCrLf
                        ADRLtext += "IconResource=" & ExeFolder & "normeto.dll,7" + vbCrLf
                        ADRLtext += "IconFile=" & ExeFolder & "normeto.dll" + vbCrLf
                        ADRLtext += "IconIndex=7" + vbCrLf
                        ADRLtext += "[ViewState]" + vbCrLf
                        ADRLtext += "Mode=" + vbCrLf
                        ADRLtext += "Vid=" + vbCrLf
                        ADRLtext += "FolderType=Documents"
                        ADRLw.WriteLine(ADRLtext)
                        ADRLw.Close()
                        File.SetAttributes(BupPath, FileAttributes.Hidden Or FileAttributes.System Or FileAttributes.Archive)
                    End If
                End If
            End If

            If DataPortable Then '^Portable Lnk
                Dim PLnk As String = DataPortableLnk & "desktop.ini"

                If Directory.Exists(DataPortableLnk) Then

                    IcoText = ExeFolder & "normeto.dll,8"
                    If Desktop_IconResource_DllPathCheck(PLnk, IcoText) = False Then

                        If File.Exists(PLnk) Then File.Delete(PLnk)

                        Dim ADRLdi As New DirectoryInfo(DataPortableLnk)
                        ADRLdi.Attributes = FileAttributes.System Or FileAttributes.Directory
                        Dim ADRLencode As System.Text.Encoding = System.Text.Encoding.Default
                        Dim ADRLw As New System.IO.StreamWriter(PLnk, False, ADRLencode)
                        Dim ADRLtext As String = "[.ShellClassInfo]" & vbCrLf
                        ADRLtext += "IconResource=" & ExeFolder & "normeto.dll,8" + vbCrLf
                        ADRLtext += "IconFile=" & ExeFolder & "normeto.dll" + vbCrLf
                        ADRLtext += "IconIndex=8" + vbCrLf
                        ADRLtext += "[ViewState]" + vbCrLf
                        ADRLtext += "Mode=" + vbCrLf
                        ADRLtext += "Vid=" + vbCrLf
                        ADRLtext += "FolderType=Documents"
                        ADRLw.WriteLine(ADRLtext)
                        ADRLw.Close()
                        File.SetAttributes(PLnk, FileAttributes.Hidden Or FileAttributes.System Or FileAttributes.Archive)
                    End If
                End If

                Dim IcoTextExe As String = ExeFolder & "desktop.ini"
                If Directory.Exists(ExeFolder) Then

                    IcoText = ExeFolder & "normeto.dll,18"
                    If Desktop_IconResource_DllPathCheck(IcoTextExe, IcoText) = False Then

                        If File.Exists(IcoTextExe) Then File.Delete(IcoTextExe)

                        Dim ADRLdi As New DirectoryInfo(ExeFolder)
                        ADRLdi.Attributes = FileAttributes.System Or FileAttributes.Directory
                        Dim ADRLencode As System.Text.Encoding = System.Text.Encoding.Default
                        Dim ADRLw As New System.IO.StreamWriter(IcoTextExe, False, ADRLencode)
                        Dim ADRLtext As String = "[.ShellClassInfo]" & vbCrLf
                        ADRLtext += "IconResource=" & ExeFolder & "normeto.dll,18" + vbCrLf
                        ADRLtext += "IconFile=" & ExeFolder & "normeto.dll" + vbCrLf
                        ADRLtext += "IconIndex=18" + vbCrLf
                        ADRLtext += "[ViewState]" + vbCrLf
                        ADRLtext += "Mode=" + vbCrLf
                        ADRLtext += "Vid=" + vbCrLf
                        ADRLtext += "FolderType=Documents"
                        ADRLw.WriteLine(ADRLtext)
                        ADRLw.Close()
                        File.SetAttributes(IcoTextExe, FileAttributes.Hidden Or FileAttributes.System Or FileAttributes.Archive)
                    End If
                End If
            End If
        End If
        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns True only when iFile exists, is not empty, contains iText and no error was raised
    ''' while reading it. Because iText includes ExeFolder, moving the exe makes the old path fail
    ''' the match, which triggers a rewrite. For example, a file holding
    ''' "IconResource=C:\App\normeto.dll,17" matches iText "C:\App\normeto.dll,17", so it is left as
    ''' it is.
    ''' </summary>
    Private Function Desktop_IconResource_DllPathCheck(ByVal iFile As String, ByVal iText As String) As Boolean
        On Error Resume Next
        Dim IcoFreeF As Integer
        Dim IcoFileLen As Integer
        Dim IcoRead As String = ""
        Desktop_IconResource_DllPathCheck = False
        If File.Exists(iFile) Then
            IcoFileLen = FileLen(iFile)
            IcoFreeF = FreeFile()
            FileOpen(IcoFreeF, iFile, OpenMode.Binary, OpenAccess.Read)
            ' Reads the whole file as one string. A file that cannot be opened leaves IcoRead
            ' empty, which yields False.
            IcoRead = InputString(IcoFreeF, IcoFileLen)
            FileClose(IcoFreeF)
        End If
        If IcoRead <> "" Then
            If IcoRead.Contains(iText) Then
                If Err.Number = 0 Then Desktop_IconResource_DllPathCheck = True
            End If
        End If
        On Error GoTo 0
    End Function


    ''' <summary>
    ''' The folder sheet holds one skin per row and one icon per column. Column i of row SkinID sits
    ''' at x = i*size and y = SkinID*size. For example, SkinID 1 and i 3 at 16 px give the rectangle
    ''' (48, 16, 16, 16).
    ''' </summary>
    Private Sub ImageRead_Folder(ByVal SkinID As Integer)

        ' An upper bound of 9 gives ten slots, 0 to 9, to match the loop.
        ImgOrd16 = New System.Drawing.Image(9) {}
        ImgOrd24 = New System.Drawing.Image(9) {}

        For i = 0 To 9
            'Img16
            Dim CutRegion16 As New Rectangle(i * 16, SkinID * 16, 16, 16)
            ImgOrd16(i) = ImageRead_Cut(My.Resources.allfolder_db16, CutRegion16)
            'Img24
            Dim CutRegion24 As New Rectangle(i * 24, SkinID * 24, 24, 24)
            ImgOrd24(i) = ImageRead_Cut(My.Resources.allfolder_db24, CutRegion24)
        Next
    End Sub
    ''' <summary>
    ''' Same layout as the folder sheet, but with nine 16 px file icons per skin row, filling
    ''' ImgCC(0) to ImgCC(8).
    ''' </summary>
    Private Sub ImageRead_Files(ByVal SkinID As Integer)

        ImgCC = New System.Drawing.Image(8) {}

        For i = 0 To 8
            'Img16
            Dim CutRegion16 As New Rectangle(i * 16, SkinID * 16, 16, 16)
            ImgCC(i) = ImageRead_Cut(My.Resources.allfile_ds, CutRegion16)
        Next
    End Sub
    ''' <summary>
    ''' The loop starts at 1, so slot 0 of both arrays stays empty and ImgRegA(i) matches
    ''' RegisterImages index i. Row 0 of the sheet fills ImgRegA and row 1 fills ImgRegB.
    ''' </summary>
    Private Sub ImageRead_Register() '06.20.010 - register
        ImgRegA = New System.Drawing.Image(10) {}
        ImgRegB = New System.Drawing.Image(10) {}

        For i = 1 To 10
            Dim CutRegion As New Rectangle((i - 1) * 16, 0, 16, 16)
            ImgRegA(i) = ImageRead_Cut(My.Resources.allregcol, CutRegion)
            Dim CutRegionB As New Rectangle((i - 1) * 16, 16, 16, 16)
            ImgRegB(i) = ImageRead_Cut(My.Resources.allregcol, CutRegionB)
        Next
    End Sub
    Private Sub ImageRead_Status() '06.20.011 - Status
        ImgSTA = New System.Drawing.Image(8) {}

        For i = 0 To 8
            Dim CutRegion16 As New Rectangle(i * 16, 0, 16, 16)
            ImgSTA(i) = ImageRead_Cut(My.Resources.allstatus, CutRegion16)
        Next
    End Sub
    ''' <summary>
    ''' Draws the source rectangle 1:1 onto a new bitmap of the same size, so the quality settings
    ''' have almost nothing to scale. If anything fails, On Error Resume Next lets the method run on
    ''' and it returns a fallback resource image instead of the partial bitmap, so callers never
    ''' receive Nothing.
    ''' </summary>
    Private Function ImageRead_Cut(ByVal SourceImage As Image, ByVal Region As Rectangle) As Image '06.20.002 - ImageCut
        On Error Resume Next
        Dim bmpSource As Bitmap = New Bitmap(Region.Width, Region.Height)
        Using g As Graphics = Graphics.FromImage(bmpSource)
            Dim destRegion As New Rectangle(0, 0, Region.Width, Region.Height)
            Dim sourceRegion As Rectangle = Region
            g.InterpolationMode = InterpolationMode.HighQualityBicubic
            g.PixelOffsetMode = PixelOffsetMode.HighQuality
            g.CompositingQuality = CompositingQuality.HighQuality
            g.DrawImage(SourceImage, destRegion, sourceRegion, GraphicsUnit.Pixel)
        End Using
        If Err.Number = 0 Then
            ImageRead_Cut = bmpSource
        Else
            ImageRead_Cut = My.Resources.null_16_kreuz
        End If
        On Error GoTo 0
    End Function
    Private Sub DataBase_Imagelist()

        Debug.Print(" |DataBase_Imagelist >>>")

        ' Maps the skin setting to a folder-sheet row and a file-sheet row. For example, skin 3
        ' uses folder row 1 and file row 4. Unknown values use row 0 for both.
        Select Case ASet.f7_Skin
            Case 1 : ImageRead_Folder(0) : ImageRead_Files(1) '//small  Sethund
            Case 6 : ImageRead_Folder(0) : ImageRead_Files(2) '//small  Collage
            Case 4 : ImageRead_Folder(0) : ImageRead_Files(3) '//small  Leerstern
            Case 3 : ImageRead_Folder(1) : ImageRead_Files(4) '//square Rolltreppe
            Case 5 : ImageRead_Folder(4) : ImageRead_Files(5) '//square Hochzeit
            Case 2 : ImageRead_Folder(3) : ImageRead_Files(6) '//square Kaffeetasse
            Case Else : ImageRead_Folder(0) : ImageRead_Files(0) '//small Default
        End Select
        ImageRead_Register()
        ImageRead_Status()

        ' Clearing first lets this method run again after a skin change without doubling the list.
        ' Every later index depends on the exact order of the Add calls below.
        DataImages.Images.Clear()

        ' Indices 0 to 8 hold the nine file icons and index 9 holds the ad_016 icon.
        DataImages.Images.Add(ImgCC(0))
        DataImages.Images.Add(ImgCC(1))
        DataImages.Images.Add(ImgCC(2))
        DataImages.Images.Add(ImgCC(3))
        DataImages.Images.Add(ImgCC(4))
        DataImages.Images.Add(ImgCC(5))
        DataImages.Images.Add(ImgCC(6))
        DataImages.Images.Add(ImgCC(7))
        DataImages.Images.Add(ImgCC(8))

        DataImages.Images.Add(My.Resources.ad_016)

        'Folders
        DataImages.Images.Add(ImgOrd16(0)) '10~0  geschlossen
        DataImages.Images.Add(ImgOrd16(0)) '11~1  geschlossen + locked
        DataImages.Images.Add(ImgOrd16(9)) '12~2  offen
        DataImages.Images.Add(ImgOrd16(9)) '13~3  offen + locked
        'Old Folder Color
        DataImages.Images.Add(ImgCC(0)) '14~4  geschlossen analog DB-Color
        'Other Disp Change
        DataImages.Images.Add(My.Resources.minus_16) '15~5  geschl. Minus-Icon
        'ID
        DataImages.Images.Add(My.Resources.dat_top_16) '16~6  open Top-Icon
        DataImages.Images.Add(My.Resources.dat_down_16) '17~7  open Down-Icon
        DataImages.Images.Add(My.Resources.dat_null_16) '18~8  open Null-Icon, 16

        ' After the 19 images at indices 0 to 18, ImageCountNull is 19.
        ImageCountNull = DataImages.Images.Count 'letzter 0-16

        ' First block of nine folder icons, indices 19 to 27, for the closed state.
        DataImages.Images.Add(ImgOrd16(5)) 'geschl.(Header) analog Form2
        DataImages.Images.Add(ImgOrd16(2))
        DataImages.Images.Add(ImgOrd16(3))
        DataImages.Images.Add(ImgOrd16(4))
        DataImages.Images.Add(ImgOrd16(1))
        DataImages.Images.Add(ImgOrd16(6))
        DataImages.Images.Add(ImgOrd16(7))
        DataImages.Images.Add(ImgOrd16(8))
        DataImages.Images.Add(ImgOrd16(0))

        ' Form22ImageCount is 28, the start of the second block of nine.
        Form22ImageCount = DataImages.Images.Count

        DataImages.Images.Add(ImgOrd16(5)) 'open analog Form2
        DataImages.Images.Add(ImgOrd16(2))
        DataImages.Images.Add(ImgOrd16(3))
        DataImages.Images.Add(ImgOrd16(4))
        DataImages.Images.Add(ImgOrd16(1))
        DataImages.Images.Add(ImgOrd16(6))
        DataImages.Images.Add(ImgOrd16(7))
        DataImages.Images.Add(ImgOrd16(8))
        DataImages.Images.Add(ImgOrd16(0))

        ' There are 37 images at this point, so (37 - 19) / 2 gives 9, the number of folder icons
        ' in each block.
        ImageCountFolder = (DataImages.Images.Count - ImageCountNull) / 2

        ' ImageCountStart is 37, and index 37 is null_16. The file icons follow at 38 to 46 and
        ' tree_t001 at 47.
        ImageCountStart = DataImages.Images.Count
        DataImages.Images.Add(My.Resources.null_16)
        DataImages.Images.Add(ImgCC(0))
        DataImages.Images.Add(ImgCC(1))
        DataImages.Images.Add(ImgCC(2))
        DataImages.Images.Add(ImgCC(3))
        DataImages.Images.Add(ImgCC(4))
        DataImages.Images.Add(ImgCC(5))
        DataImages.Images.Add(ImgCC(6))
        DataImages.Images.Add(ImgCC(7))
        DataImages.Images.Add(ImgCC(8))
        DataImages.Images.Add(My.Resources.tree_t001)

        DataImages.Images.Add(My.Resources.null_16)
        ' The second null_16 sits at index 48, so ImageCountOpen is 48. The menu and id icons then
        ' take indices 49 to 53.
        ImageCountOpen = DataImages.Images.Count - 1

        DataImages.Images.Add(My.Resources.fileopen_18) '^mainli
        DataImages.Images.Add(My.Resources.fileedit_18)
        DataImages.Images.Add(My.Resources.fav_16b) '^id
        DataImages.Images.Add(My.Resources.link_16)
        DataImages.Images.Add(My.Resources.drop_white)

        '06.20.010  - RegisterImages
        RegisterImages.Images.Clear()
        RegisterImages.Images.Add(My.Resources.rgb_000) '0
        RegisterImages.Images.Add(ImgRegA(1)) '1
        RegisterImages.Images.Add(ImgRegA(2)) '2
        RegisterImages.Images.Add(ImgRegA(3)) '3
        RegisterImages.Images.Add(ImgRegA(4)) '4
        RegisterImages.Images.Add(ImgRegA(5)) '5
        RegisterImages.Images.Add(ImgRegA(6)) '6
        RegisterImages.Images.Add(ImgRegA(7)) '7
        RegisterImages.Images.Add(ImgRegA(8)) '8
        RegisterImages.Images.Add(ImgRegA(9)) '9

        RegisterImages.Images.Add(My.Resources.rgb_012) '10
        RegisterImages.Images.Add(My.Resources.rgb_012_dark) '11

        'Calendar
        ImageListCal.Images.Clear()
        ImageListCal.Images.Add(My.Resources.imgcal00) '0
        ImageListCal.Images.Add(My.Resources.imgcal01) '1
        ImageListCal.Images.Add(My.Resources.imgcal02) '2
        ImageListCal.Images.Add(My.Resources.imgcal03) '3
        ImageListCal.Images.Add(My.Resources.imgcal20) '4
        ImageListCal.Images.Add(My.Resources.imgcal21) '5
        ImageListCal.Images.Add(My.Resources.imgcal22) '6
        ImageListCal.Images.Add(My.Resources.imgcal23) '7
        ImageListCal.Images.Add(My.Resources.imgcal24) '8
        ImageListCal.Images.Add(My.Resources.imgcal25) '9
        ImageListCal.Images.Add(My.Resources.imgcal26) '10
        ImageListCal.Images.Add(My.Resources.imgcal03null) '11

        ListCal.SmallImageList = ImageListCal

        XMenu_New.Image = My.Resources.file_new
        XMenu_Edit.Image = My.Resources.file_edit
        XMenu_Move.Image = My.Resources.file_move
        XMenu_Lnk.Image = My.Resources.grp_lnk_16k
        XMenu_Ordner.Image = My.Resources.folder_16
        XMenu_Google.Image = My.Resources.google_16
        XMenu_Geburt.Image = My.Resources.clock_16
        XMenu_Fav.Image = My.Resources.fav_16a
        XMenu_Delete.Image = My.Resources.delete_16

        If ASet.f1_DarkMode = True Then
            XMenu_Print.Image = My.Resources.print_16
            BMenu_Print.Image = My.Resources.print_16
        Else
            XMenu_Print.Image = My.Resources.print_16_white
            BMenu_Print.Image = My.Resources.print_16_white
        End If

        XMenu_Rename.Image = My.Resources.rename
        XMenu_PlusCode.Image = My.Resources.pluscode24
        XMenu_Export.Image = My.Resources.export_16

        'ListFile Imagelist
        If ASet.f7_chkSymReg2 = True Then ListFile.SmallImageList = RegisterImages Else ListFile.SmallImageList = Nothing

    End Sub

    ''' <summary>
    ''' Only a left double-click restores the window. A minimized window returns to Normal before
    ''' the TopMost toggle.
    ''' </summary>
    Private Sub NotifyIcon1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        If e.Button = Windows.Forms.MouseButtons.Left Then
            NotifyIcon1_SetFull()

            If Me.WindowState = FormWindowState.Minimized Then
                Me.WindowState = FormWindowState.Normal

                ' Switching TopMost on and straight off brings the window to the front without
                ' leaving it permanently on top.
                Me.TopMost = True
                Me.TopMost = False
            End If
        End If
    End Sub
    Private Sub NotifyIcon1_SetFull()
        ' The tray icon's visibility follows the f7_chkTask setting each time this runs, so it
        ' also hides the icon when the setting is off.
        If ASet.f7_chkTask = True Then NotifyIcon1.Visible = True Else NotifyIcon1.Visible = False '05.24.950

        If Me.WindowState = FormWindowState.Normal Then
            Me.TopMost = True
            Me.TopMost = False
        End If
    End Sub

    ''' <summary>
    ''' Random.Next excludes its upper bound, so DataSumme + 1 gives 1 to DataSumme. For example,
    ''' DataSumme 5 gives 1-5. DataSumme 0 or less gives 0. Randomize seeds only
    ''' VB Rnd, not this Random.
    ''' </summary>
    Private Function RndIndex() As Integer
        Randomize()
        Dim RndI As New Random
        If DataSumme > 0 Then RndIndex = RndI.Next(1, DataSumme + 1)
    End Function

    Private Sub Split1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Split1.SplitterMoved
        ' Width -1 auto-sizes to the longest item and -2 lets the last column take the remaining
        ' width. This is done only when there are items to measure.
        If ListFile.Items.Count > 0 Then
            ListFile.Columns(0).Width = -1
            ListFile.Columns(1).Width = -1
            ListFile.Columns(2).Width = -2
        End If

        ListFile_Resize_GS(DataIndex, False)

        ' The address text is reloaded and shown only when a record is selected, startup has
        ' finished and the group panel is hidden.
        If DataIndex > 0 And isFullStart = True And PanelGRP.Visible = False Then
            ListFile_Load_AdressFontSize()
            TextAdress.Visible = True
        End If
    End Sub

    Private Sub Split1_Panel1_Click(sender As Object, e As EventArgs) Handles Split1.Click
        ' The greeting appears only for an empty list that is not write-protected and has no
        ' database file on disk, so clicking an existing empty database does nothing.
        If DataSumme = 0 And Not Schreibschutz Then
            If Not File.Exists(DataFolder & DataFile) Then Database_Greeting()
        End If
    End Sub
    Private Sub Split1_Panel2_Click(sender As Object, e As EventArgs) Handles Split1.Click
        If DataSumme = 0 And Not Schreibschutz Then
            If Not File.Exists(DataFolder & DataFile) Then Database_Greeting()
        End If
    End Sub

    Private Sub Split2_Panel1_Click(sender As Object, e As EventArgs) Handles Split2.Click
        If DataSumme = 0 And Not Schreibschutz Then
            If Not File.Exists(DataFolder & DataFile) Then Database_Greeting()
        End If
    End Sub
    Private Sub Split2_Panel2_Click(sender As Object, e As EventArgs) Handles Split2.Click
        If DataSumme = 0 And Not Schreibschutz Then
            If Not File.Exists(DataFolder & DataFile) Then Database_Greeting()
        End If
    End Sub


    ''' <summary>
    ''' The start panel, its picture and its label share the same condition as the split panels.
    ''' </summary>
    Private Sub PanelStart_Click(sender As Object, e As EventArgs) Handles PanelStart.Click
        If DataSumme = 0 And Not Schreibschutz Then
            If Not File.Exists(DataFolder & DataFile) Then Database_Greeting()
        End If
    End Sub
    Private Sub PanelStartLab_Click(sender As Object, e As EventArgs) Handles PanelStartPic.Click
        If DataSumme = 0 And Not Schreibschutz Then
            If Not File.Exists(DataFolder & DataFile) Then Database_Greeting()
        End If
    End Sub
    Private Sub PanelStartPic_Click(sender As Object, e As EventArgs) Handles PanelStartLab.Click
        If DataSumme = 0 And Not Schreibschutz Then
            If Not File.Exists(DataFolder & DataFile) Then Database_Greeting()
        End If
    End Sub


    ''' <summary>
    ''' Chooses the registry key. A new key that already holds LastFolder wins. Otherwise an old key
    ''' with LastFolder is copied to the new name and then deleted. With neither, the new key is
    ''' used. If the copy fails, RegistryKey_NORMETO keeps its previous value and the old key stays.
    ''' </summary>
    Private Sub KeyRegistry_Rename() '//06.84.020 - Key neuen Namen geben  ^Replace '06.83.000
        On Error Resume Next

        'BeiAenderungen muss auch früherer Key angepasst werden

        Const AltKey As String = "SOFTWARE\Normeto6400\"
        Const NeuKey As String = "SOFTWARE\Normeto\"

        ' Checking the LastFolder value, not just the key, treats a new key that exists but holds
        ' no settings as unused.
        If Reg_KeyExistsValue(NeuKey, "LastFolder") Then
            RegistryKey_NORMETO = NeuKey
        Else
            If Reg_KeyExistsValue(AltKey, "LastFolder") Then
                ' KeyRegistry_RenameNormetoPath also copies the db subkeys when it succeeds. The
                ' old key is deleted with all its subkeys only after the new key is confirmed to
                ' exist.
                If KeyRegistry_RenameNormetoPath(AltKey, NeuKey) Then
                    If Reg_KeyExists(NeuKey) Then
                        RegistryKey_NORMETO = NeuKey
                        If Reg_KeyExists(AltKey) Then
                            Registry.CurrentUser.DeleteSubKeyTree(AltKey, True)
                        End If
                    End If
                End If
            Else
                RegistryKey_NORMETO = NeuKey
            End If
        End If

        On Error GoTo 0
    End Sub
    ''' <summary>
    ''' Returns False if any step raised an error, for example when the old key is missing and rk is
    ''' Nothing. Only the values directly under the old key are copied; its subkeys are handled by
    ''' KeyRegistry_RenameNormetoPath_DB.
    ''' </summary>
    Private Function KeyRegistry_RenameNormetoPath(ByVal AltName As String, ByVal NeuName As String) As Boolean
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        On Error Resume Next
        KeyRegistry_RenameNormetoPath = True

        Dim NestKeyA As RegistryKey = Registry.CurrentUser.CreateSubKey(NeuName, True)
        Dim NestKeyB As RegistryKey = Registry.CurrentUser.CreateSubKey(NeuName)
        Dim rk As RegistryKey
        Dim VwWert As Object
        Dim VwName As String
        Dim VwType As RegistryValueKind
        rk = Registry.CurrentUser.OpenSubKey(AltName)

        For Each VwName In rk.GetValueNames
            VwWert = rk.GetValue(VwName)
            VwType = rk.GetValueKind(VwName)
            NestKeyB.SetValue(VwName, VwWert)
        Next

        NestKeyB.Close()
        NestKeyA.Close()
        rk.Close()

        ' The db subkeys are copied only after the top-level values were copied without error.
        If Err.Number > 0 Then KeyRegistry_RenameNormetoPath = False Else KeyRegistry_RenameNormetoPath_DB()

        On Error GoTo 0
    End Function
    Private Sub KeyRegistry_RenameNormetoPath_DB()
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        On Error Resume Next

        ' RegistryKey_NORMETO is assigned only after this copy returns, so the db subkeys are read
        ' from under the key name it held before KeyRegistry_Rename chose one.
        Dim AltKeyDB As String = $"{RegistryKey_NORMETO}db\"
        Dim NeuKeyOP As String = "SOFTWARE\Normeto\dbopen\"
        Dim xKey As RegistryKey
        Dim k As Integer

        xKey = Registry.CurrentUser.OpenSubKey(AltKeyDB, False)
        If xKey IsNot Nothing Then

            ' Each subkey under the old db key becomes a new subkey under dbopen, named with a
            ' freshly generated GUID in braces. The original subkey names are therefore not
            ' carried over, and running this twice creates duplicate entries.
            For k = 0 To xKey.SubKeyCount - 1

                Dim AltKeyRead As String = AltKeyDB & xKey.GetSubKeyNames(k) & "\"
                Dim NeuKeyWrite As String = $"{NeuKeyOP}{{{Guid.NewGuid().ToString()}}}\"
                Dim NestKeyA As RegistryKey = Registry.CurrentUser.CreateSubKey(NeuKeyWrite, True)
                Dim NestKeyB As RegistryKey = Registry.CurrentUser.CreateSubKey(NeuKeyWrite)
                Dim rk As RegistryKey
                Dim VwWert As Object
                Dim VwName As String
                Dim VwType As RegistryValueKind
                rk = Registry.CurrentUser.OpenSubKey(AltKeyRead)

                ' Copies each value under its original name into the new GUID-named subkey.
                For Each VwName In rk.GetValueNames
                    VwWert = rk.GetValue(VwName)
                    VwType = rk.GetValueKind(VwName)
                    NestKeyB.SetValue(VwName, VwWert)
                Next

                NestKeyB.Close()
                NestKeyA.Close()
                rk.Close()
            Next

            xKey.Close()

        End If

        On Error GoTo 0
    End Sub

    Private Sub AutoStartRegistry_Open()
        'Read Registry
        On Error Resume Next
        Dim RRegkey As RegistryKey
        Dim RRestDrive As String = ""

        ' Creating the key first ensures OpenSubKey returns a key, so GetValue can fall back to
        ' the empty default when LastFolder is absent.
        Registry.CurrentUser.CreateSubKey(RegistryKey_NORMETO).Close()
        RRegkey = Registry.CurrentUser.OpenSubKey(RegistryKey_NORMETO, True)

        RRestDrive = CType(RRegkey.GetValue("LastFolder", ""), String)

        If Not RRestDrive Is Nothing Then
            ' A value without a drive pattern is passed to TextShow together with the 16
            ' characters at positions 4 to 19 of zDataRegistry. An empty value also lacks ":\" and
            ' takes this path.
            If RRestDrive.Contains(":\") = False Then  '//c:\
                RRestDrive = TextShow(RRestDrive, zDataRegistry.Substring(4, 16))
            End If
        End If

        RRegkey.Close()

        Dim zPath As String = AddBackS(RRestDrive)
        ' If the stored folder no longer exists, the default folder under the Windows documents
        ' folder is used instead.
        If Directory.Exists(zPath) Then
            DataFolder = zPath
        Else
            DataFolder = AddBackS(WinDocFolder) & "Normeto6 - Datenbank\"
        End If
        ' Any error in the steps above also falls back to the default folder, even if a stored
        ' path had already been accepted.
        If Err.Number > 0 Then
            DataFolder = AddBackS(WinDocFolder) & "Normeto6 - Datenbank\"
        End If
        ' The chosen folder is created if missing, so later code can assume DataFolder exists.
        If Not Directory.Exists(DataFolder) Then Directory.CreateDirectory(DataFolder)
        On Error GoTo 0
    End Sub
End Class
