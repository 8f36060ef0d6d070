' Handles part of Form21's work: looking up a register card's check flag, repairing the data list,
' scaling and fading in the photo, and reacting to the two list views and their context menus.
' Database_Reparatur clears stored folders that no longer exist, deletes the listed CSV files and
' reloads through Intern_Bank after resetting ListSet.Tag, which Menu_Set later reads. Foto_Resize
' fits an image into FotoBox and leaves the drawn rectangle in FotoX, FotoY, FotoW and FotoH.
' Foto_AniStart then blends FotoB through Foto_Alpha and clears FotoB and those fields, so FotoB
' must be set before it runs. Selection handlers copy the item's Tag into Grund.DataTag before
' Menu_Set decides which context entries are enabled.
Imports System.Drawing.Drawing2D
Imports System.IO

Partial Public Class Form21
    Inherits Form

#Region "Alle Subs"

    ''' <summary>
    ''' Searches Grund.RKarte from index 1 to Grund.iREG for an entry whose iName equals the given
    ''' name and returns its iCheck; with no match, or when iREG is 0, the result stays False.
    ''' </summary>
    Private Function Read_RegCheck(ByVal RegNameTmp As String) As Boolean
        ' Registerkarten CHECK lesen oder neu erstellen
        Dim I As Integer
        Dim RegCheck As Boolean = False
        For I = 1 To Grund.iREG
            ' The first matching entry wins and the loop stops there, so later entries with the
            ' same name are never read.
            If Grund.RKarte(I).iName = RegNameTmp Then RegCheck = Grund.RKarte(I).iCheck : Exit For
        Next
        Return RegCheck
    End Function

    Private Sub LabAdress_Click(sender As Object, e As EventArgs) Handles LabAdress.Click
        Me.Close()
    End Sub
    Private Sub LabAdress_MouseEnter(sender As Object, e As EventArgs) Handles LabAdress.MouseEnter
        LabAdress.BackColor = Color.LightSteelBlue
        LabAdress.ForeColor = Color.Black
    End Sub
    Private Sub LabAdress_MouseLeave(sender As Object, e As EventArgs) Handles LabAdress.MouseLeave
        ' The background goes back to PanelB's colour, and the text colour follows the dark-mode
        ' setting so the label matches the rest of the panel again.
        LabAdress.BackColor = PanelB.BackColor
        If Grund.ASet.f1_DarkMode = True Then
            LabAdress.ForeColor = Color.Silver
        Else
            LabAdress.ForeColor = Color.DimGray
        End If
    End Sub

#End Region

#Region "Reparatur Datenbank"
    ' **********************************************************************************************************
    ' Reparatur der Datenbank | Sub Toolstrip_Click
    ' **********************************************************************************************************
    Private Sub Database_Reparatur()
        ' With Resume Next, a failing directory check or File.Delete skips only that statement, so
        ' the loops keep going and the wait cursor is still reset at the end.
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        ' Gruppe 1 suchen des gespeicherten Ordner und Prüfen ob dieser noch existier
        Dim I As Integer
        Dim TmpOrdner As String
        For I = 1 To Grund.DataSumme
            ' Gruppe 1 Ordner checken
            If Not Grund.DATA(I).DatOrdner = "" Then
                ' In portable mode stored folders carry the prefix "Portable:\", which is swapped
                ' for Grund.DataPortableLnk only for the existence check; the stored value keeps
                ' its prefix.
                If Grund.DataPortable Then
                    TmpOrdner = Replace(Grund.DATA(I).DatOrdner, "Portable:\", Grund.DataPortableLnk)
                Else
                    TmpOrdner = Grund.DATA(I).DatOrdner
                End If
                ' A missing folder has its path cleared and DAT stamped with the current time as
                ' 14 digits (yyyyMMddHHmmss), and Grund.DataSave marks the data as changed.
                If Directory.Exists(TmpOrdner) = False Then
                    Grund.DATA(I).DatOrdner = ""
                    Grund.DATA(I).DAT = Format(Now, "yyyyMMddHHmmss")
                    Grund.DataSave = True
                End If
            End If
        Next

        ' ungenutzte Csv-Dateien löschen
        For I = 1 To DelFilesAnz
            ' DelFiles holds names relative to Grund.DataFolder at indexes 1 to DelFilesAnz; only
            ' files that exist are deleted.
            If File.Exists(Grund.DataFolder & DelFiles(I)) = True Then File.Delete(Grund.DataFolder & DelFiles(I))
        Next

        ' neu Laden
        ListSet.Tag = False
        ' ListSet.Tag was set to False just before this reload; Menu_Set reads that tag to choose
        ' between the "Öffnen" and "Bearbeiten" behaviour.
        Intern_Bank()

        Me.Cursor = Cursors.Default
        On Error GoTo 0
    End Sub

#End Region

#Region "Bildansicht ausgeben"
    ' **********************************************************************************************************
    ' Bildansicht ausgeben | 
    ' **********************************************************************************************************
    Private Function Foto_Alpha(ByVal quellImage As Image, ByVal fRGB As Integer) As Image
        Debug.Print(" |" & Reflection.MethodBase.GetCurrentMethod.Name & " - " & fRGB)
        On Error Resume Next
        ' The source is drawn at its own size from the top-left corner, then covered with
        ' FotoBox's background colour at alpha fRGB, so 230 almost hides the picture and 30 barely
        ' tints it; an fRGB outside 0 to 255 makes Color.FromArgb fail.
        Dim zielImage As New Bitmap(FotoBox.Width, FotoBox.Height)
        Using g = Graphics.FromImage(zielImage)
            g.Clear(FotoBox.BackColor)
            g.DrawImage(quellImage, New Rectangle(0, 0, quellImage.Width, quellImage.Height))
            Using br As New SolidBrush(Color.FromArgb(fRGB, FotoBox.BackColor))
                g.FillRectangle(br, New Rectangle(0, 0, quellImage.Width, quellImage.Height))
            End Using
        End Using

        ' Any error inside the drawing block returns the placeholder picture for the current
        ' colour mode instead of the partly drawn bitmap.
        If Err.Number = 0 Then
            Foto_Alpha = zielImage
        Else
            If Grund.ASet.f1_DarkMode Then Foto_Alpha = My.Resources.NoFoto2 Else Foto_Alpha = My.Resources.NoFoto1
        End If
        On Error GoTo 0
    End Function

    ' **********************************************************************************************************
    ' Bildansicht ausgeben | Sub Intern_Bank
    ' **********************************************************************************************************
    Private Function Foto_Resize(ByVal OrgImage As Image) As Image
        Debug.Print(" |" & Reflection.MethodBase.GetCurrentMethod.Name)
        On Error Resume Next

        ' Grösse der original Datei
        Dim PicBreite As Integer = FotoBox.Width
        Dim PicHoehe As Integer = FotoBox.Height
        Dim OrgBreite As Integer = OrgImage.Width
        Dim OrgHoehe As Integer = OrgImage.Height
        ' All three branches below compute the same fit: when the image's width/height ratio is at
        ' most the box's, height becomes the box height and width scales; otherwise width becomes
        ' the box width. Example: a 800x400 image in a 400x300 box has ratio 2 against 1.333,
        ' giving 400x200.
        Dim VerhlA As Single = PicBreite / PicHoehe
        Dim VerhlB As Single = OrgBreite / OrgHoehe

        ' Verländern
        If OrgBreite <= PicBreite Or OrgHoehe <= PicHoehe Then
            If OrgBreite <= PicBreite And OrgHoehe <= PicHoehe Then
                If VerhlB <= VerhlA Then
                    OrgBreite = OrgBreite / (OrgHoehe / PicHoehe)
                    OrgHoehe = PicHoehe
                Else
                    OrgHoehe = OrgHoehe / (OrgBreite / PicBreite)
                    OrgBreite = PicBreite
                End If
            Else
                If VerhlB <= VerhlA Then
                    OrgBreite = OrgBreite / (OrgHoehe / PicHoehe)
                    OrgHoehe = PicHoehe
                Else
                    OrgHoehe = OrgHoehe / (OrgBreite / PicBreite)
                    OrgBreite = PicBreite
                End If
            End If
        Else
            If VerhlB <= VerhlA Then
                OrgBreite = OrgBreite / (OrgHoehe / PicHoehe)
                OrgHoehe = PicHoehe
            Else
                OrgHoehe = OrgHoehe / (OrgBreite / PicBreite)
                OrgBreite = PicBreite
            End If
        End If

        Dim zielImage As New Bitmap(PicBreite, PicHoehe)

        Using g = Graphics.FromImage(zielImage)
            g.Clear(FotoBox.BackColor)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

            ' Images smaller than the box in both directions are not enlarged but drawn centred at
            ' their own size: 200x100 in 400x300 gives FotoX 100 and FotoY 100. Otherwise the
            ' fitted size is centred: 400x200 in 400x300 gives FotoX 0 and FotoY 50.
            If OrgImage.Width < FotoBox.Width And OrgImage.Height < FotoBox.Height Then
                FotoX = (FotoBox.Width / 2) - (OrgImage.Width / 2)
                FotoY = (FotoBox.Height / 2) - (OrgImage.Height / 2)
                FotoW = OrgImage.Width
                FotoH = OrgImage.Height
            Else
                FotoX = (PicBreite / 2) - (OrgBreite / 2)
                FotoY = (PicHoehe / 2) - (OrgHoehe / 2)
                FotoW = OrgBreite
                FotoH = OrgHoehe
            End If
            g.DrawImage(OrgImage, New Rectangle(FotoX, FotoY, FotoW, FotoH))
        End Using

        ' On error the bitmap is dropped and the mode-dependent placeholder is returned, as in
        ' Foto_Alpha.
        If Err.Number = 0 Then
            Foto_Resize = zielImage
        Else
            If Grund.ASet.f1_DarkMode Then Foto_Resize = My.Resources.NoFoto2 Else Foto_Resize = My.Resources.NoFoto1
        End If
        On Error GoTo 0
    End Function

    Private Async Sub Foto_AniStart()
        ' Ausblenden
        Dim TimeS As Date = Now
        Dim rgb As Integer = 230
        ' Foto_AniRun keeps a second call from starting while one is running; such a call only
        ' prints its timing.
        If Foto_AniRun = False Then
            Foto_AniRun = True
            Foto_AniESC = False
            If Grund.ASet.f7_ChkFotoAni = True Then
                Do Until Foto_AniESC = True
                    Await Task.Delay(40)
                    ' Starting at 230 and stepping by 40, the overlay alpha runs 190, 150, 110, 70
                    ' and 30, so five frames show FotoB more and more clearly; the next step
                    ' reaches -10 and ends the loop, as does Foto_AniESC becoming True between
                    ' frames.
                    rgb = rgb - 40
                    If rgb <= 1 Then
                        Foto_AniESC = True
                    Else
                        If Foto_AniESC = False Then
                            FotoBox.Image = Foto_Alpha(FotoB, rgb) : FotoBox.Visible = True
                        End If
                        If Foto_AniESC = True Then Exit Do
                    End If
                Loop
            End If
            ' Einblenden
            Await Task.Delay(40)
            ' The final frame shows FotoB without overlay; FotoB and OpenImage are then released
            ' and the drawn rectangle is reset so the next picture starts clean.
            FotoBox.Image = FotoB
            FotoB = Nothing
            OpenImage = Nothing
            FotoX = 0 : FotoY = 0 : FotoW = 0 : FotoH = 0
            Foto_AniRun = False
        End If
        Debug.Print(" |Foto_AniStart " & CInt(Now.Subtract(TimeS).TotalMilliseconds) & " ms ")
    End Sub
#End Region

#Region "Grid-Data Anzeigen"
    Private Sub ListSet_DoubleClick(sender As Object, e As EventArgs) Handles ListSet.DoubleClick
        ' Double-click and Return open the editor only when Grund.Schreibschutz is off.
        If Grund.Schreibschutz = False Then Intern_Edit()
    End Sub
    Private Sub ListSet_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListSet.ItemSelectionChanged
        If e.IsSelected Then
            ' The item's Tag becomes the current Grund.DataTag, which Menu_Set uses to decide
            ' whether the edit entry can be used.
            Grund.DataTag = e.Item.Tag
            Menu_Set()
        End If
    End Sub
    Private Sub ListSet_KeyDown(sender As Object, e As KeyEventArgs) Handles ListSet.KeyDown
        If e.KeyCode = Keys.Return Then
            If Grund.Schreibschutz = False Then Intern_Edit()
        End If
    End Sub

    Private Sub ListSetInfo_DoubleClick(sender As Object, e As EventArgs) Handles ListSetInfo.DoubleClick
        If Grund.Schreibschutz = False Then Intern_Edit()
    End Sub
    Private Sub ListSetInfo_ItemSelectionChanged(sender As Object, e As ListViewItemSelectionChangedEventArgs) Handles ListSetInfo.ItemSelectionChanged
        If e.IsSelected Then
            Grund.DataTag = e.Item.Tag
            Menu_Set()
        End If
    End Sub
    Private Sub ListSetInfo_KeyDown(sender As Object, e As KeyEventArgs) Handles ListSetInfo.KeyDown
        If e.KeyCode = Keys.Return Then
            If Grund.Schreibschutz = False Then Intern_Edit()
        End If
    End Sub

    ' Öffnen button setzen oder ''-Bank adressen
    Private Sub Menu_Set()
        ' With ListSet.Tag True the edit entry acts as "Öffnen" and is enabled only when a
        ' non-empty DataTag is selected; otherwise it acts as "Bearbeiten" and is disabled in
        ' read-only mode. "Copy all" is enabled in every case.
        If ListSet.Tag Then
            If Grund.DataTag = "" Then
                ContextA_Edit.Enabled = False
                ContextA_CopyAll.Enabled = True
            Else
                ContextA_Edit.Enabled = True
                ContextA_CopyAll.Enabled = True
            End If
            ContextA_Edit.Text = "&Öffnen"
            ContextA_Edit.Image = Grund.ImgOrd16(0)
        Else
            ContextA_Edit.Enabled = True
            ContextA_CopyAll.Enabled = True
            ContextA_Edit.Text = "&Bearbeiten"
            ContextA_Edit.Image = My.Resources.file_edit
            If Grund.Schreibschutz Then ContextA_Edit.Enabled = False
        End If
    End Sub

    Private Sub MenuS_Edit_Click(sender As Object, e As EventArgs)
        Intern_Edit()
    End Sub

    Private Sub MenuS_Save_Click(sender As Object, e As EventArgs)
        Intern_Save_Foto()
    End Sub

    Private Sub MenuS_CopyAll_Click(sender As Object, e As EventArgs)
        Intern_CopyAll(True)
    End Sub

    Private Sub MenuS_Close_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub MenuS_Info_Click(sender As Object, e As EventArgs)
        Intern_Bank()
    End Sub

    Private Sub MenuS_GrpData_Click(sender As Object, e As EventArgs) Handles MenuS_GrpData.Click
        ' Clears the selection and sets Grund.ANT21 before closing the form.
        Grund.DataTag = ""
        Grund.ANT21 = True
        Me.Close()
    End Sub

    Private Sub ContextA_Edit_Click(sender As Object, e As EventArgs) Handles ContextA_Edit.Click
        Intern_Edit()
    End Sub

    Private Sub ContextA_CopyAll_Click(sender As Object, e As EventArgs) Handles ContextA_CopyAll.Click
        Intern_CopyAll(True)
    End Sub

    Private Sub ContextA_SaveTXT_Click(sender As Object, e As EventArgs) Handles ContextA_SaveTXT.Click
        Intern_Save_TXT()
    End Sub

    Private Sub ContextA_Close_Click(sender As Object, e As EventArgs) Handles ContextA_Close.Click
        Me.Close()
    End Sub

    Private Sub ContextB_Copy_Click(sender As Object, e As EventArgs) Handles ContextB_Copy.Click
        ' Clipboard failures, for example when the clipboard is held by another process, are
        ' ignored so the menu action never raises an error.
        On Error Resume Next
        Clipboard.Clear()
        Clipboard.SetImage(FotoBox.Image)
        On Error GoTo 0
    End Sub

    Private Sub ContextB_Save_Click(sender As Object, e As EventArgs) Handles ContextB_Save.Click
        Intern_Save_Foto()
    End Sub
#End Region

    Private Structure TTXX
        Public BEZ As String
        Public IND As Integer
    End Structure

End Class
