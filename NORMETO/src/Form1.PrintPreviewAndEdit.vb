' Handles the print preview panel of the main form and the commands that create, copy, edit,
' replace and save records. The preview part drives the PrintCon preview control and PrintDoc.
' Zoom menu items and the Zoom code are kept in step through CheckZoom_Print, page buttons move
' StartPage within PageID pages, and printer or settings changes re-run Intern_Print(3) while
' NoComboBox blocks the combo handlers from reacting. Print_Close undoes the preview state, and
' printing calls it once the job succeeds. The record commands work on the shared DATA array, used
' from index 1 to DataSumme with DataIndex as the current record; they re-sort it, rebuild the
' tree and set DataSave.
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Security.Cryptography
Imports System.Threading
Imports System.IO.Compression
Imports System.Security.Cryptography.X509Certificates

Partial Public Class Form1
    Inherits System.Windows.Forms.Form


#Region "Print"

    ''' <summary>
    ''' Rotates the bitmap in place and returns the same instance. Exactly 90, 180 and 270 use
    ''' RotateFlip, which swaps width and height for 90 and 270. Any other angle redraws a copy onto
    ''' the original canvas, so the size is kept and parts that turn outside it are cut off; for
    ''' example, 45 degrees on a 100x100 image loses the corners. Errors are swallowed, so on
    ''' failure the bitmap is returned as it was left.
    ''' </summary>
    Public Function ImageRotate(ByVal tBitmap As Bitmap, ByVal tAngle As Single) As Bitmap
        On Error Resume Next

        Select Case tAngle
            Case 90 : tBitmap.RotateFlip(RotateFlipType.Rotate90FlipNone)
            Case 180 : tBitmap.RotateFlip(RotateFlipType.Rotate180FlipNone)
            Case 270 : tBitmap.RotateFlip(RotateFlipType.Rotate270FlipNone)
            Case Else
                Dim x, y As Single
                x = tBitmap.Width
                y = tBitmap.Height
                ' The pixels are drawn from a copy because the target bitmap is cleared before
                ' drawing, and reading from it afterwards would give the cleared pixels.
                Using src As New Bitmap(tBitmap), g As Graphics = Graphics.FromImage(tBitmap)
                    g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
                    ' Areas the rotated image no longer covers stay transparent on bitmaps with an
                    ' alpha channel.
                    g.Clear(Color.Transparent)
                    ' Moving the origin to the centre, rotating, then moving it back makes the
                    ' rotation pivot on the image centre, e.g. (50, 50) for a 100x100 bitmap,
                    ' instead of the top-left corner.
                    g.TranslateTransform(x / 2, y / 2)
                    g.RotateTransform(tAngle)
                    g.TranslateTransform(-x / 2, -y / 2)
                    g.DrawImage(src, 0, 0, x, y)
                End Using

        End Select
        Return tBitmap
        On Error GoTo 0
    End Function

    'Setze Zoomauswahl flach !!! Keine Zufall-Wiederholungen, so.
    Private Sub CheckZoom_Print()

        ' Zoom codes 1 to 5 stand for 100, 125, 150, 175 and 200 percent, and 0 stands for Auto.
        ' Each case checks exactly one menu item; any other code leaves the checks unchanged.
        Select Case Zoom
            Case 1
                ToolPrint_ZoomSplit100.Checked = True
                ToolPrint_ZoomSplit125.Checked = False
                ToolPrint_ZoomSplit150.Checked = False
                ToolPrint_ZoomSplit175.Checked = False
                ToolPrint_ZoomSplit200.Checked = False
                ToolPrint_ZoomSplitAuto.Checked = False
            Case 2
                ToolPrint_ZoomSplit100.Checked = False
                ToolPrint_ZoomSplit125.Checked = True
                ToolPrint_ZoomSplit150.Checked = False
                ToolPrint_ZoomSplit175.Checked = False
                ToolPrint_ZoomSplit200.Checked = False
                ToolPrint_ZoomSplitAuto.Checked = False
            Case 3
                ToolPrint_ZoomSplit100.Checked = False
                ToolPrint_ZoomSplit125.Checked = False
                ToolPrint_ZoomSplit150.Checked = True
                ToolPrint_ZoomSplit175.Checked = False
                ToolPrint_ZoomSplit200.Checked = False
                ToolPrint_ZoomSplitAuto.Checked = False
            Case 4
                ToolPrint_ZoomSplit100.Checked = False
                ToolPrint_ZoomSplit125.Checked = False
                ToolPrint_ZoomSplit150.Checked = False
                ToolPrint_ZoomSplit175.Checked = True
                ToolPrint_ZoomSplit200.Checked = False
                ToolPrint_ZoomSplitAuto.Checked = False
            Case 5
                ToolPrint_ZoomSplit100.Checked = False
                ToolPrint_ZoomSplit125.Checked = False
                ToolPrint_ZoomSplit150.Checked = False
                ToolPrint_ZoomSplit175.Checked = False
                ToolPrint_ZoomSplit200.Checked = True
                ToolPrint_ZoomSplitAuto.Checked = False
            Case 0
                ToolPrint_ZoomSplit100.Checked = False
                ToolPrint_ZoomSplit125.Checked = False
                ToolPrint_ZoomSplit150.Checked = False
                ToolPrint_ZoomSplit175.Checked = False
                ToolPrint_ZoomSplit200.Checked = False
                ToolPrint_ZoomSplitAuto.Checked = True
        End Select

    End Sub

    ''' <summary>
    ''' Leaves preview mode by hiding the preview panel and its toolbar items and showing the normal
    ''' layout again. Optional parts follow the stored ASet settings. It also clears the saved
    ''' title, the MARK flags of the records, the print data and the busy flags, so it must run
    ''' whenever the preview ends.
    ''' </summary>
    Public Sub Print_Close()

        PanelPrint.Visible = False
        PanelPrint.SendToBack()

        ToolPrint_Page1.Visible = False
        ToolPrint_Page2.Visible = False
        ToolPrint_Page3.Visible = False
        ToolPrint_Page4.Visible = False
        ToolPrint_Page_Plus.Visible = False
        ToolPrint_Page_Minus.Visible = False
        ToolPrint_PageAll.Visible = False
        ToolPrintCO_Printer.Visible = False
        ToolPrint_Zoom.Visible = False
        ToolPrint_ZoomSplit.Visible = False
        ToolPrint_Size.Visible = False

        Split1.Visible = True

        Kurz.Visible = ASet.f7_chkDirekt

        PanelColor.Visible = ASet.f7_RgbBar
        DMenu.Visible = ASet.f7_chkMenu

        ' The calendar panel returns only when isStart is set, and then only if the setting allows
        ' it.
        If isStart Then
            PanelCal.Visible = ASet.f7_CalView
        Else
            PanelCal.Visible = False
        End If

        Status1.Visible = True

        Me.Text = MerkPrintTitle
        ' Emptied after use, so the saved title is restored once.
        MerkPrintTitle = ""


        ' The loop starts at 1, matching the 1-based use of DATA in this file.
        For i As Integer = 1 To DataSumme
            With DATA(i)
                .MARK = False
            End With
        Next

        InWork = False

        DatAnz = 0
        DataP = Nothing

        PrintListGrpAll = False

        Form26OK = False
        Form26Multi = False

        Status_PanelInfo_Off(0, False)
        Me.Cursor = Cursors.Default
        PrintON = False

    End Sub

    ''' <summary>
    ''' Double-clicking the preview opens the same settings dialog as the settings button. If the
    ''' dialog set Form26OK, the preview is rebuilt for the printer in the combo box.
    ''' </summary>
    Private Sub PrintCon_DoubleClick(sender As Object, e As EventArgs) Handles PrintCon.DoubleClick
        On Error Resume Next
        Form26Multi = False
        Form26.ShowDialog()
        ' Setting the default form instance to Nothing means the next use builds a fresh dialog.
        Form26 = Nothing
        If Form26OK Then
            Me.Cursor = Cursors.WaitCursor
            ToolPrint_Settings.Enabled = False
            ' Keeps the combo handlers from starting a nested rebuild while Intern_Print refills
            ' the controls.
            NoComboBox = True
            PrintDoc.PrinterSettings.PrinterName = ToolPrintCO_Printer.Text
            Intern_Print(3)
            NoComboBox = False
            ToolPrint_Settings.Enabled = True
            PrintCon.Focus()
            Me.Cursor = Cursors.Default
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Prints to the printer chosen in the combo box, after an optional reminder dialog for
    ''' printers whose name does not contain "pdf". On success the preview is closed. On error the
    ''' title and cursors are restored, the error text is shown, and the preview stays open.
    ''' </summary>
    Private Sub ToolPrint_OK_Click(sender As Object, e As EventArgs) Handles ToolPrint_OK.Click
        On Error Resume Next

        If Not ASet.f7_chkNoInfo Then

            Dim p As String = PrintDoc.PrinterSettings.PrinterName
            ' InStr with CompareMethod.Text ignores case and returns 0 when the text is absent, so
            ' a printer named "MyPdfWriter" skips the prompt.
            If InStr(p, "pdf", CompareMethod.Text) = 0 Then

                Dim answer = MSG_SHOW(Me, 2, 1, 2, "Bitte überlegen Sie vor jedem Ausdruck, ob er jetzt wirklich sinnvoll ist." & vbCrLf & vbCrLf & "Kostengünstig und umweltfreundlich ist ein Ausdruck als PDF-Dokument für Ihren Test.", "")
                ' Cancelling returns before the cursor or title has been changed, so nothing needs
                ' restoring.
                If answer = ABBRUCH Then Exit Sub

            End If

        End If

        Me.Cursor = Cursors.WaitCursor

        ' Kept only for the failure path; on success Print_Close sets the title from
        ' MerkPrintTitle.
        Dim merkTitle As String = Me.Text
        Me.Text = "Adress Little" & " " & "-" & " " & "Ausdruck in Arbeit ..."
        PrintCon.Cursor = Cursors.WaitCursor

        PrintDoc.PrinterSettings.PrinterName = ToolPrintCO_Printer.Text
        ASet.f1_Printer = ToolPrintCO_Printer.Text

        ' The preview can leave its own controller on the document (Mono does), so the printer's
        ' is set again.
        PrintDoc.PrintController = New PrintControllerWithStatusDialog(New StandardPrintController)
        ' Under On Error Resume Next, the error number must be cleared first so the check below
        ' reflects only Print.
        Err.Clear()
        PrintDoc.Print()
        If Err.Number <> 0 Then
            Me.Text = merkTitle
            Me.Cursor = Cursors.Default
            PrintCon.Cursor = Cursors.Default
            MSG_SHOW(Me, 1, 1, 1, "Der Ausdruck konnte nicht ausgeführt werden." & vbCrLf & vbCrLf & Err.Description, "")
            Exit Sub
        End If

        Print_Close()
        Me.Cursor = Cursors.Default
        PrintCon.Cursor = Cursors.Default


        On Error GoTo 0
    End Sub

    Private Sub ToolPrint_ESC_Click(sender As Object, e As EventArgs) Handles ToolPrint_ESC.Click
        Print_Close()
    End Sub

    ''' <summary>
    ''' Toggles between 100% and Auto. Any other label, e.g. "Zoom 150%", falls to Else and becomes
    ''' 100%.
    ''' </summary>
    Private Sub ToolPrint_Zoom_Click(sender As Object, e As EventArgs) Handles ToolPrint_Zoom.Click

        Select Case ToolPrint_Zoom.Text

            Case "Zoom 100%"
                ToolPrint_Zoom.Text = "Zoom Auto"
                PrintCon.AutoZoom = True
                Zoom = 0
            Case Else
                ToolPrint_Zoom.Text = "Zoom 100%"
                PrintCon.AutoZoom = False
                PrintCon.Zoom = 1.0
                Zoom = 1
        End Select

        CheckZoom_Print()

    End Sub

    ''' <summary>
    ''' Each fixed-zoom handler sets the preview factor, the button label and the matching Zoom
    ''' code, then syncs the menu checks. Here the factor is 1.0 and the code is 1.
    ''' </summary>
    Private Sub ToolPrint_ZoomSplit100_Click(sender As Object, e As EventArgs) Handles ToolPrint_ZoomSplit100.Click

        PrintCon.AutoZoom = False
        ToolPrint_Zoom.Text = "Zoom 100%"
        PrintCon.Zoom = 1.0
        Zoom = 1
        CheckZoom_Print()

    End Sub

    ''' <summary>
    ''' Factor 1.25 pairs with Zoom code 2; CheckZoom_Print relies on this pairing.
    ''' </summary>
    Private Sub ToolPrint_ZoomSplit125_Click(sender As Object, e As EventArgs) Handles ToolPrint_ZoomSplit125.Click

        PrintCon.AutoZoom = False
        ToolPrint_Zoom.Text = "Zoom 125%"
        PrintCon.Zoom = 1.25
        Zoom = 2
        CheckZoom_Print()

    End Sub

    Private Sub ToolPrint_ZoomSplit150_Click(sender As Object, e As EventArgs) Handles ToolPrint_ZoomSplit150.Click

        PrintCon.AutoZoom = False
        ToolPrint_Zoom.Text = "Zoom 150%"
        PrintCon.Zoom = 1.5
        Zoom = 3
        CheckZoom_Print()

    End Sub

    Private Sub ToolPrint_ZoomSplit175_Click(sender As Object, e As EventArgs) Handles ToolPrint_ZoomSplit175.Click

        PrintCon.AutoZoom = False
        ToolPrint_Zoom.Text = "Zoom 175%"
        PrintCon.Zoom = 1.75
        Zoom = 4
        CheckZoom_Print()

    End Sub

    Private Sub ToolPrint_ZoomSplit200_Click(sender As Object, e As EventArgs) Handles ToolPrint_ZoomSplit200.Click

        PrintCon.AutoZoom = False
        ToolPrint_Zoom.Text = "Zoom 200%"
        PrintCon.Zoom = 2.0
        Zoom = 5
        CheckZoom_Print()

    End Sub

    ''' <summary>
    ''' Auto zoom lets the preview control choose the factor, so no Zoom value is set on PrintCon.
    ''' </summary>
    Private Sub ToolPrint_ZoomSplitAutoClick(sender As Object, e As EventArgs) Handles ToolPrint_ZoomSplitAuto.Click

        ToolPrint_Zoom.Text = "Zoom Auto"
        PrintCon.AutoZoom = True
        Zoom = 0
        CheckZoom_Print()

    End Sub

    ''' <summary>
    ''' Steps StartPage forward with wraparound. With PageID pages the last index is PageID - 1, so
    ''' with four pages index 3 wraps to 0. Nothing happens with fewer than two pages. The label
    ''' shows the 1-based page number.
    ''' </summary>
    Private Sub ToolPrint_Page_Plus_Click(sender As Object, e As EventArgs) Handles ToolPrint_Page_Plus.Click
        On Error Resume Next

        If PageID > 1 Then
            Dim s As Integer = PrintCon.StartPage
            s += 1
            If s > PageID - 1 Then
                s = 0
            End If
            PrintCon.StartPage = s
            ToolPrintCO_Page.Text = "Seite " & CStr(PrintCon.StartPage + 1)
        End If

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Steps StartPage back; from index 0 it wraps to the last page, e.g. index 3 with four pages.
    ''' </summary>
    Private Sub ToolPrint_Page_Minus_Click(sender As Object, e As EventArgs) Handles ToolPrint_Page_Minus.Click
        On Error Resume Next

        Dim s As Integer = PrintCon.StartPage
        s -= 1
        If s < 0 Then
            s = PageID - 1
        End If
        PrintCon.StartPage = s
        ToolPrintCO_Page.Text = "Seite " & CStr(PrintCon.StartPage + 1)

        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Opens the settings dialog. When it returns with Form26OK set, the combo box printer is
    ''' applied and the preview is regenerated. The button stays disabled during the rebuild so it
    ''' cannot be clicked again.
    ''' </summary>
    Private Sub ToolPrint_Settings_Click(sender As Object, e As EventArgs) Handles ToolPrint_Settings.Click

        Form26Multi = False
        Form26.ShowDialog()
        Form26 = Nothing
        If Form26OK Then
            Me.Cursor = Cursors.WaitCursor
            ToolPrint_Settings.Enabled = False
            NoComboBox = True
            PrintDoc.PrinterSettings.PrinterName = ToolPrintCO_Printer.Text
            Intern_Print(3)
            NoComboBox = False
            ToolPrint_Settings.Enabled = True
            PrintCon.Focus()
            Me.Cursor = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' One page at a fixed 100%; unlike the multi-page layouts, it turns auto zoom off.
    ''' </summary>
    Private Sub ToolPrint_Page1_Click(sender As Object, e As EventArgs) Handles ToolPrint_Page1.Click
        PrintCon.Columns = 1
        PrintCon.Rows = 1
        PrintCon.AutoZoom = False
        PrintCon.Zoom = 1.0
        Zoom = 1
        ToolPrint_Zoom.Text = "Zoom 100%"
        CheckZoom_Print()

    End Sub

    ''' <summary>
    ''' Two pages side by side; auto zoom fits both into the control.
    ''' </summary>
    Private Sub ToolPrint_Page2_Click(sender As Object, e As EventArgs) Handles ToolPrint_Page2.Click
        PrintCon.Columns = 2
        PrintCon.Rows = 1
        PrintCon.AutoZoom = True
        Zoom = 0
        ToolPrint_Zoom.Text = "Zoom Auto"
        CheckZoom_Print()

    End Sub

    Private Sub ToolPrint_Page3_Click(sender As Object, e As EventArgs) Handles ToolPrint_Page3.Click
        PrintCon.Columns = 3
        PrintCon.Rows = 1
        PrintCon.AutoZoom = True
        Zoom = 0
        ToolPrint_Zoom.Text = "Zoom Auto"
        CheckZoom_Print()

    End Sub

    ''' <summary>
    ''' Four columns by two rows shows eight pages at once.
    ''' </summary>
    Private Sub ToolPrint_Page4_Click(sender As Object, e As EventArgs) Handles ToolPrint_Page4.Click
        PrintCon.Columns = 4
        PrintCon.Rows = 2
        PrintCon.AutoZoom = True
        Zoom = 0
        ToolPrint_Zoom.Text = "Zoom Auto"
        CheckZoom_Print()

    End Sub

    ''' <summary>
    ''' Applies a newly picked printer, stores it in the settings and rebuilds the preview so it
    ''' matches that printer.
    ''' </summary>
    Private Sub ToolPrintCO_Printer_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolPrintCO_Printer.SelectedIndexChanged

        ' Ignored while NoComboBox is set, which happens when code rather than the user changes
        ' the list.
        If NoComboBox Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        ToolPrintCO_Printer.Enabled = False
        NoComboBox = True
        PrintDoc.PrinterSettings.PrinterName = ToolPrintCO_Printer.Text
        ASet.f1_Printer = ToolPrintCO_Printer.Text
        Intern_Print(3)
        NoComboBox = False
        ToolPrintCO_Printer.Enabled = True
        PrintCon.Focus()
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Reads the page number from text of the form "Seite N" and maps it to the 0-based StartPage,
    ''' e.g. "Seite 3" gives 2. The text is then rewritten from StartPage while the guard is still
    ''' set.
    ''' </summary>
    Private Sub ToolPrintCO_Page_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ToolPrintCO_Page.SelectedIndexChanged
        If NoComboBox Then Exit Sub
        NoComboBox = True
        PrintCon.StartPage = CInt(ToolPrintCO_Page.Text.Replace("Seite ", "")) - 1
        ToolPrintCO_Page.Text = "Seite " & PrintCon.StartPage + 1
        NoComboBox = False

    End Sub

#End Region

#Region "Safe"

    ''' <summary>
    ''' Opens the Form32 dialog unless Schreibschutz is set. If SafeEdit is reported afterwards, the
    ''' data is flagged for saving and the file list and tree selection are reloaded for the current
    ''' record.
    ''' </summary>
    Private Sub Intern_Safe()

        If Schreibschutz Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Form32.ShowDialog()
        Form32 = Nothing

        If Not SafeEdit Then Exit Sub
        DataSave = True
        ListFile_Load(DataIndex, True)
        Tree_Select()

    End Sub

#End Region

#Region "Replace"

    ''' <summary>
    ''' Toggles the Form99 window. If Form99ON is false, the data is written with
    ''' DataBase_Write6400(False) first and the window is shown modeless; otherwise the window is
    ''' closed and its instance dropped.
    ''' </summary>
    Private Sub Intern_Replace()

        If Schreibschutz Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        If Form99ON = False Then
            Me.WindowState = FormWindowState.Normal
            DataBase_Write6400(False)
            Form99.Show()
            Form99.WindowState = FormWindowState.Normal
            ' TopMost is held for 100 milliseconds to bring the window to the front,
            ' then released so it does not stay above other windows. The UI thread is blocked
            ' meanwhile.
            Form99.TopMost = True
            Thread.Sleep(100)
            Form99.TopMost = False
        Else
            Form99.Close()
            Form99 = Nothing
        End If

        Me.Cursor = Cursors.Default

    End Sub

#End Region

#Region "New"

    ''' <summary>
    ''' Creates a record through the Form2 dialog and refuses once DataSumme has reached DataMax.
    ''' After a confirmed dialog (ANT2), the data is sorted and the new record is found by the name
    ''' in Form2New. The tree, splitters, menus and status are then rebuilt around it.
    ''' </summary>
    Private Sub Intern_New()

        On Error Resume Next

        If Schreibschutz Then Exit Sub
        If DataSumme >= DataMax Then
            MSG_SHOW(Me, 1, 1, 1, "In dieser Version von Adress Little können maximal " & vbCrLf & DataMax.ToString & " Datensätze erstellt werden!", "")
            Exit Sub
        End If
        ListFileLoad_MerkIndex = 0
        Me.Cursor = Cursors.WaitCursor

        ' The count before the dialog tells whether this is the first record of an empty database.
        Dim iDataSumme As Integer = DataSumme

        Form2View = False
        Form2New = ""
        If DataSumme = 0 Then
            DataTag = "Erster"
        Else
            DataTag = "New"
        End If
        ANT2 = False
        Form2.ShowDialog()
        Form2 = Nothing

        If ANT2 Then
            Status_SetInfo("Neuen Datensatz erstellen ...", "")
            Me.Cursor = Cursors.WaitCursor
            TreeWorks = True
            ListGrpAll.Tag = "*"
            Data_Sort()
            ' Stays 0 if no record's BEZ equals Form2New. The match is exact and case-sensitive,
            ' and the first hit wins.
            DataIndex = 0
            For i As Integer = 1 To DataSumme
                If DATA(i).BEZ = Form2New Then
                    DataIndex = i
                    Exit For
                End If
            Next

            ' The first record also sets up the database: it supplies a default name if none is
            ' stored, sets the root names, views and window title, and resets the combo boxes.
            If iDataSumme = 0 Then
                If ASet.f1_NameBezDB = "" Then
                    ASet.f1_NameBezDB = "Meine Datenbank"
                End If
                ROOTDB = FileExactName(ASet.f1_NameBezDB) : ROOTBEZ = AddBackS(ROOTDB)
                TreeView1.Visible = True
                Intern_Setting_Views()
                Form1_WindowTitle(WindowsTitleNormal)
                Zero_Combo()
            End If

            Tree_Load()
            TreeWorks = False

            TreeView1.Visible = True
            TreeView1.BringToFront()
            TreeView1.Dock = DockStyle.Fill

            Split1.Visible = True
            Split2.Visible = True

            Split2.Panel2MinSize = 100

            Split1.SplitterDistance = ASet.f1_Split1

            ' Places the splitter so the lower panel sits at its minimum size, e.g. height 600,
            ' minimum 150, splitter width 4 gives 446. Panel2MinSize is set first because the
            ' distance is computed from it.
            Split2.SplitterDistance = Split2.Height - Split2.Panel2MinSize - Split2.SplitterWidth

            TreeView1.Focus()
            ' The logo panel is shown only when Spender is false and records exist.
            If Spender = False And DataSumme > 0 Then
                PanelLogo.Visible = True
                PanelLogo.SendToBack()
            End If

            Tree_Select()
            DataSave = True
            ' For the first record, the menus are enabled and the database is written at once with
            ' DataBase_Write6400(True) instead of waiting.
            If iDataSumme = 0 Then
                Menu_ON()
                DataSave = True
                DataBase_Write6400(True)
            End If
            Menu_Set()
            Menu_File()
            Status_Set()
            If ASet.f8_CalGeb Then ListCal_Load(False)

            ' Splitter colour mode 1 is used when records exist and 0 when the database is empty.
            If DataSumme > 0 Then
                Set_SplitterColor_WhiteOrDark(1)
            Else
                Set_SplitterColor_WhiteOrDark(0)
            End If

            Status_PanelInfo_Off(0, False)
            Me.Cursor = Cursors.Default

        Else
            Status_PanelInfo_STARTNULL()

        End If

        Me.Cursor = Cursors.Default

        On Error GoTo 0
    End Sub

#End Region

#Region "Copy"

    ''' <summary>
    ''' Duplicates the current record as "&lt;name&gt; (Kopie)" at the end of DATA. It then sorts,
    ''' rebuilds the tree, selects the copy by its tree path and opens the editor. Only one copy per
    ''' name is allowed, and the check ignores case, so an existing "Anna (KOPIE)" also blocks
    ''' copying "Anna".
    ''' </summary>
    Private Sub Intern_Copy()

        On Error Resume Next

        If DataIndex <= 0 Then Exit Sub
        Status_SetInfo("Kopie erstellen ...", "")
        Me.Cursor = Cursors.WaitCursor
        TreeWorks = True
        ListFileLoad_MerkIndex = 0

        Dim k As Integer = 0
        For i As Integer = 1 To DataSumme
            If (DATA(DataIndex).BEZ.ToLower & " (kopie)") = DATA(i).BEZ.ToLower Then
                k = i
                Exit For
            End If
        Next

        If k = 0 Then

            DataSumme += 1

            ReDim Preserve DATA(DataSumme)
            DATA(DataSumme) = DATA(DataIndex)
            DATA(DataSumme).BEZ = DATA(DataIndex).BEZ & " (Kopie)"
            ' The tree path key from group and new name is built here, before Data_Sort reorders
            ' DATA, and is used to select the copy after Tree_Load.
            Dim sc As String = AddBackS(DATA(DataSumme).GRA) & AddBackS(DATA(DataSumme).BEZ)

            If Not DATA(DataIndex).FotoBytes Is Nothing Then
                With DATA(DataSumme)
                    ' The copy gets a new GUID as FotoName so the two records do not share a photo
                    ' name.
                    .FotoName = System.Guid.NewGuid.ToString
                End With
                DATA(DataSumme).FotoBytes = DATA(DataIndex).FotoBytes
                DATA(DataSumme).FotoExportName = DATA(DataIndex).FotoExportName
                DATA(DataSumme).FotoOrgDate = DATA(DataIndex).FotoOrgDate
                DATA(DataIndex).FotoDateEdit = DATA(DataIndex).FotoDateEdit
                DATA(DataSumme).FotoOrgFile = DATA(DataIndex).FotoOrgFile
                DATA(DataSumme).FotoOrgPath = DATA(DataIndex).FotoOrgPath
                DATA(DataSumme).FotoTyp = DATA(DataIndex).FotoTyp
                DATA(DataSumme).FotoZipSize = DATA(DataIndex).FotoZipSize
            End If

            ListGrpAll.Tag = ""
            Data_Sort()

            Tree_Load()
            TreeWorks = False

            If sc <> "" Then
                TreeView1.SelectedNode = GetNode(sc)
            Else
                Tree_Select()
            End If

            DataSave = True
            Menu_Set()
            Status_Set()
            If ASet.f8_CalGeb Then ListCal_Load(False)

            Me.Cursor = Cursors.Default
            Me.Refresh()

            DataTag = ""
            ' The editor is opened directly after copying; Exit Sub then skips the duplicate
            ' message below.
            Intern_Edit()
            Exit Sub

        End If

        Me.Cursor = Cursors.Default
        TreeWorks = False
        MSG_SHOW(Me, 1, 1, 1, "Eine Kopie des Datensatzes " & ANF & DATA(DataIndex).BEZ & ANF & " existiert bereits in der Datenbank!", "")

        On Error GoTo 0
    End Sub

#End Region

#Region "Edit MENU"

    ''' <summary>
    ''' Prepares the context for Form2 from WhatCopyToClipBoard: 1 passes the address text with its
    ''' selection, 2 targets the photo name, and 4 passes the info box text; any other value edits
    ''' without context. With no selection, the Form2 text fields are cleared so values from an
    ''' earlier call are not reused.
    ''' </summary>
    Private Sub Intern_Edit_Menu()

        If Schreibschutz Then Exit Sub
        Select Case WhatCopyToClipBoard

            Case 1
                DataTag = "Name"
                Form2Art = 0
                If Not TextAdress.SelectedText = "" Then
                    Form2Text = TextAdress.Text.Trim
                    Form2TextPos = TextAdress.SelectionStart
                    Form2TextSel = TextAdress.SelectedText
                Else
                    Form2Text = ""
                    Form2TextSel = ""
                    Form2TextPos = 0
                End If

                Intern_Edit()
            Case 2
                DataTag = "FotoName"
                Intern_Edit()

            Case 4
                Form2Art = 1
                DataTag = "Bemerkung"
                If Not InfoBox.SelectedText = "" Then
                    Form2Text = InfoBox.Text
                    Form2TextSel = InfoBox.SelectedText.Trim
                    Form2TextPos = InfoBox.SelectionStart

                Else
                    Form2Text = ""
                    Form2TextSel = ""
                    Form2TextPos = 0
                End If

                Intern_Edit()

            Case Else
                Intern_Edit()

        End Select


    End Sub

#End Region

#Region "Edit Toolbar"

    ''' <summary>
    ''' Edits the current record, either through the Form2 dialog or, when LabelEdit is given, by
    ''' taking it as the new BEZ without a dialog. Key fields are saved first. After a confirmed
    ''' change, a new BEZ is passed on to favourites, to ILINK entries in all records and to Safe
    ''' entries. The tree is rebuilt only when BEZ, GRA, STA or Geburtstag changed; a change to ART
    ''' alone just updates the selected node's icons.
    ''' </summary>
    Private Sub Intern_Edit(Optional LabelEdit As String = "")
        On Error Resume Next

        If Schreibschutz Then Exit Sub
        If DataSumme <= 0 Then Exit Sub
        If DataIndex <= 0 Then Exit Sub
        Me.Cursor = Cursors.WaitCursor
        Dim tree As TreeNode = TreeView1.SelectedNode
        ' These old values are compared after the dialog to tell which fields changed.
        Dim oldBez As String = DATA(DataIndex).BEZ
        Dim oldSta As String = DATA(DataIndex).STA
        Dim oldGra As String = DATA(DataIndex).GRA
        Dim oldArt As Integer = DATA(DataIndex).ART
        Dim oldGeburtstag As String = DATA(DataIndex).Geburtstag
        Dim oldFotoName As String = DATA(DataIndex).FotoName
        Me.Cursor = Cursors.WaitCursor
        ListFileLoad_MerkIndex = 0

        If LabelEdit <> "" Then
            DATA(DataIndex).BEZ = LabelEdit
            ANT2 = True
        Else
            Form2View = True
            Form2New = ""
            ANT2 = False
            Form2.ShowDialog()
            Form2 = Nothing
        End If

        If ANT2 Then

            Status_SetInfo("Datensatz ändern ...", "")
            Me.Cursor = Cursors.WaitCursor
            TreeWorks = True

            Dim ScBez As String = ""
            Dim treeup As Boolean = True


            If oldBez <> DATA(DataIndex).BEZ Then
                ScBez = AddBackS(DATA(DataIndex).GRA) & AddBackS(DATA(DataIndex).BEZ)
                ' DAT holds the change time as 14-digit text in yyyyMMddHHmmss form.
                DATA(DataIndex).DAT = Format(Now, "yyyyMMddHHmmss")


                Fav_Rename(oldBez, DATA(DataIndex).BEZ)

                ' Links match by exact name. Every record that pointed to the old name now points
                ' to the new one and gets its own DAT stamp.
                For i As Integer = 1 To DataSumme
                    With DATA(i)
                        For y As Integer = 1 To .iLNK
                            If oldBez = .ILINK(y).Name Then
                                .ILINK(y).Name = DATA(DataIndex).BEZ
                                .DAT = Format(Now, "yyyyMMddHHmmss")
                            End If
                        Next
                    End With
                Next

                For j As Integer = 1 To sAnz
                    With Safe(j)
                        If .sLnk = oldBez Then .sLnk = DATA(DataIndex).BEZ
                    End With
                Next

            End If

            ' Without a selected node, treeup stays True and the tree is rebuilt.
            If Not tree Is Nothing Then

                If oldBez = DATA(DataIndex).BEZ And oldGra = DATA(DataIndex).GRA And oldSta = DATA(DataIndex).STA And oldGeburtstag = DATA(DataIndex).Geburtstag Then
                    treeup = False

                    If Not oldArt = DATA(DataIndex).ART Then
                        tree.SelectedImageIndex = DATA(DataIndex).ART
                        tree.ImageIndex = DATA(DataIndex).ART
                    End If
                End If
            End If

            If treeup Then

                ' The name is kept because Data_Sort reorders DATA and DataIndex has to be found
                ' again by name.
                Dim newBez As String = DATA(DataIndex).BEZ
                Data_Sort()
                For i As Integer = 1 To DataSumme
                    If DATA(i).BEZ = newBez Then
                        DataIndex = i
                        Exit For
                    End If
                Next

                Tree_Load()

                If Not ScBez = "" Then
                    TreeView1.SelectedNode = GetNode(ScBez)
                Else
                    Tree_Select()
                End If

            End If
            TreeWorks = False

            If oldFotoName <> DATA(DataIndex).FotoName Then
                tree.Text = DATA(DataIndex).BEZ
            End If

            ' Recounted over all records, since the edit may have added or removed tags or links.
            TagsON = False
            TreeLinks = 0
            For i As Integer = 1 To DataSumme
                If DATA(i).TAGS <> "" Then TagsON = True
                If DATA(i).iLNK > 0 Then TreeLinks += 1
            Next

            'Current Filter abschalten falls keine TAGS
            If TagsON = False And ToolV_CoFilter.Text = "Tags" Then
                ToolV_FilterDel.Visible = False
                ToolV_CoFilter.Text = "Deaktiviert"
                ToolV_CoFilter.ForeColor = ASet.f7_Color1
                CoFilterNoChange = False
                LabFilter.Visible = False
            End If

            'Tags abschalten
            ToolV_Tags.Visible = TagsON

            GrpEdit = True
            ' The list is reloaded with the old group in ListGrpAll.Tag, so the group the record
            ' came from is used.
            ListGrpAll.Tag = oldGra

            ListFile_Load(DataIndex, True)
            ListFile_Select()
            GrpRun = False
            TreeWorks = False
            DataSave = True
            Menu_Set()
            Status_Set()
            Menu_FileOGT(False)
            ' The calendar is reloaded only when that setting is on and the edited record has a
            ' Geburtstag.
            If ASet.f8_CalGeb And Not DATA(DataIndex).Geburtstag = "" Then ListCal_Load(False)
            Me.Cursor = Cursors.Default
        End If

        Me.Cursor = Cursors.Default

        On Error GoTo 0
    End Sub

#End Region

End Class
