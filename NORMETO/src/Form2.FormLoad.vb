' Loads and lays out the record editor window, either for a new record or for editing
' DATA(DataIndex), which Form2View selects. Form2_Load restores the saved size with minimums,
' places the window relative to Form1, covers the client area with PanNull, fills the controls,
' and then branches into the new or edit mode. The direct panel layout comes next, and finally
' TimerStart is enabled. Form2_SetDirekt and Form2_HeadLine share the header-row geometry, and the
' resize handlers write the final size back into ASet. isStart gates the Escape and resize
' handlers until loading has finished.
Imports System.Math

Partial Public Class Form2
    Inherits System.Windows.Forms.Form

    Private Sub Form2_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim doIt As Boolean = True
        Debug.Print("               ")
        Debug.Print(" |" & System.Reflection.MethodInfo.GetCurrentMethod.Name)
        ' From here until On Error GoTo 0, a failing step stops loading, shows a message and
        ' closes the form.
        On Error GoTo LoadFehler

        ' The size comes from ASet.f2_Width/f2_Height, which Form2_ResizeEnd stores, so the window
        ' reopens at its last size.
        Me.Width = ASet.f2_Width
        Me.Height = ASet.f2_Height

        ' The minimum width is 960 with the direct panel and 750 without. Only when the width is
        ' below the minimum is the height also reset, to 610. For example, a saved 800x700 in
        ' direct mode becomes 960x610.
        If ASet.f1_Direkt Then
            If Me.Width < 960 Then
                Me.Width = 960
                Me.Height = 610
            End If
        Else
            If Me.Width < 750 Then
                Me.Width = 750
                Me.Height = 610
            End If
        End If

        ' On screens 768 pixels high or less, the height is forced to 610 and no positioning
        ' relative to Form1 is done.
        If Screen.PrimaryScreen.Bounds.Height <= 768 Then
            Me.Height = 610
        Else
            ' If the window is larger than Form1 in either direction, it aligns with Form1's left
            ' edge. The top is shifted by the gap between the window's top and its client area's
            ' screen position.
            If Me.Width > Form1.Width Or Me.Height > Form1.Height Then
                Me.Left = Form1.Left
                Me.Top = Form1.Top + (Me.PointToScreen(New Point(0, 0)).Y - Me.Location.Y)
            Else
                ' Otherwise the window is centred over Form1. For example, Form1 at Left 100 with
                ' width 1200 and this window 960 wide gives 100 + (600 - 480) = 220.
                Me.Left = Form1.Left + (Form1.Width / 2 - Me.Width / 2)
                Me.Top = Form1.Top + (Form1.Height / 2 - Me.Height / 2)
            End If
        End If
        InWork = True
        Me.Cursor = Cursors.WaitCursor
        Call Form6_Shutdown()

        ' PanNull covers the whole client area while loading, and PanNullLab gets its text in the
        ' mode branch below.
        PanNull.Size = ClientSize
        PanNull.Left = 0
        PanNull.Top = 0
        PanNull.BringToFront()

        Call Form2_SetColor()

        ' In portable mode, the folder button is enabled only while the current record's DatOrdner
        ' is empty.
        If DataPortable Then
            ButSet_Folder.Text = "Erstellen"
            If DATA(DataIndex).DatOrdner <> "" Then ButSet_Folder.Enabled = False Else ButSet_Folder.Enabled = True
        End If

        Call Form2_Load_Plus()
        Call TabsLoadRegister()
        Call Bem_Load()
        Call Form2_ImageLoad()
        Call Combo_Load()

        Form2ListView = 0
        ' doIt is always True, so Case doIt is the edit branch, and False means creating a new
        ' record.
        Select Case Form2View
            Case False
                PanNullLab.Text = "Datensatz erstellen ..."
                ' In this single-line If, both assignments belong to each side. A tree selection
                ' is remembered only when records exist; otherwise both take the "#Neu" markers.
                If TreeGRP <> "" And DataSumme > 0 Then OldGRP = TreeGRP : OldGRA = TreeGRA Else OldGRP = "#Neu" : OldGRA = "#Neu\"
                Call Animation_NameStern()
                Me.Text = "Neuen Datensatz erstellen ... "
                Me.Icon = My.Resources.ico_datensatz_new
                EditColor = ASet.f7_Color2
                FotoBox.Image = Nothing
                ComboBox5.Visible = True
                LabelInfo.Visible = True
                Bez090.Visible = True
                Bez092.Visible = True
                Bez094.Visible = True
                CheckGebOFF.Visible = False
                ComboBox9.Text = "Keine Angabe"
                Call ListFeld_Item("Nachname")
                FileTextLab.Visible = True
                Text02.Focus()
                But_Taf.Visible = True
                But_Pic_No.Visible = False
                But_Pic_Save.Visible = False
                But_Pic_Edit.Visible = False
                If ASet.f1_DarkMode Then
                    FotoBox.Image = My.Resources.NoFoto2
                Else
                    FotoBox.Image = My.Resources.NoFoto1
                End If
            Case doIt
                PanNullLab.Text = "Datensatz laden ..."
                OldGRP = DATA(DataIndex).GRP
                OldGRA = DATA(DataIndex).GRA
                Me.Text = "Datensatz " & ANF & DATA(DataIndex).BEZ & ANF & " bearbeiten ..." & " "
                Me.Icon = My.Resources.ico_datensatz_edit
                If ASet.f1_DarkMode Then
                    EditColor = Color.Yellow
                Else
                    EditColor = Color.DarkGreen
                End If
                ' Datensatz_READ fills the fields first, so the Text70–Text75 check below sees the
                ' loaded values.
                Call Datensatz_READ(DataIndex)
                But_Taf.Visible = False
                ' The photo edit and remove buttons appear only when the record holds photo bytes.
                If DATA(DataIndex).FotoBytes IsNot Nothing Then
                    But_Pic_Edit.Visible = True
                    But_Pic_No.Visible = True
                Else
                    But_Pic_Edit.Visible = False
                    But_Pic_No.Visible = False
                End If
                ' Bank deletion is enabled when any of the six bank fields has text.
                If Text70.Text <> "" Or Text71.Text <> "" Or Text72.Text <> "" Or Text73.Text <> "" Or Text74.Text <> "" Or Text75.Text <> "" Then
                    But_BankDel.Enabled = True
                Else
                    But_BankDel.Enabled = False
                End If
        End Select

        PanelReg.BackColor = RegColor_Post
        Call Form2_HeadLine()
        Call ListFeld_SetView()

        But_Start = True
        Call But_OK_AN()
        Call Bem_RtfMouseup()
        Call TabsFocusRegister()
        Call TabControl_Set()

        ' With uStart True, the form keeps its size and the tab area is fitted into it.
        Call Form2_SetDirekt(ASet.f1_Direkt, True)
        ' When DataTag is empty, all three statements after Else run, replacing the RegColor_Post
        ' colour set earlier with RegColor_FileGrp.
        If DataTag <> "" Then ListFeld_Item(DataTag) Else ListFeld_Item("Nichts") : PanelReg.Text = "Datensatzname" : PanelReg.BackColor = RegColor_FileGrp
        Call ListFeld_RefreshImage()

        If ConnectINet_Status = False Then But_PLZ.Visible = False
        If Not Spender Then LabDirectAnz.Visible = False

        ' isStart is set only after all layout, so resize events and Escape during loading are
        ' ignored.
        isStart = True
        Me.Visible = True
        TimerStart.Enabled = True
        Form1.Cursor = Cursors.Default
        On Error GoTo 0
        Exit Sub
LoadFehler:
        Form1.Cursor = Cursors.Default
        Me.Cursor = Cursors.Default
        ' The error handler resets both cursors because a failure can leave either in the wait
        ' state.
        MSG_SHOW(Me, 1, 3, 1, "Der Datensatz konnte nicht geladen werden." & vbCrLf & Err.Description, "")
        ' FormClosing cancels every close until isStartFull is set, and no discard question is due.
        isStartFull = True : But_NoQuestion_Closing = True
        ' Close is queued with BeginInvoke so it runs after the Load handler has returned.
        Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
    End Sub
    ''' <summary>
    ''' Sets static texts, the date format of the three pickers, the status menu captions from
    ''' settings, and the tooltip switches from f7_chkQuickInfo.
    ''' </summary>
    Private Sub Form2_Load_Plus()

        LabelInfo.Text = "* die mit einem Stern gekennzeichneten Felder sollten ausgefüllt werden," & vbCrLf &
                         "  damit Sie einen neuen Datensatz erstellen können."

        FotoDrop.Text = "Wichtige Hinweise" & vbCrLf & vbCrLf &
            "Ziehen Sie eine Bilddatei (jpg, jpeg, png, bmp, tif) aus dem Explorer auf das Fotofeld oder verwenden Sie die Schaltfläche " & ANF & "Datei öffnen" & ANF & ". " & vbCrLf & vbCrLf &
            "Sie können auch im Startfenster ein Foto hinzufügen oder ändern, indem Sie eine Bilddatei aus dem Explorer auf die " & ANF & "Anschrift" & ANF & " oder " & ANF & "Foto" & ANF & " ziehen." & vbCrLf & vbCrLf &
            "Die von Ihnen angegebene Foto-Datei wird im Original nicht geändert. Adress Little verkleinert Ihr Foto, damit ein flüssiger Ablauf der Datenbank gewährleistet ist." & vbCrLf &
            "Die originalen Dateien sind nicht mehr nötig. Das heißt Sie können Sie nachträglich umbenennen oder löschen. Dies hat keinen Einfluss auf Ihre Datenbank." & vbCrLf & vbCrLf &
                         "Bitte bedenken Sie aber, Adress Little ist kein Fotoarchiv."

        DateTimePicker1.Format = DateTimePickerFormat.Custom
        DateTimePicker1.CustomFormat = "dd.MM.yyyy"
        DateTimePicker2.Format = DateTimePickerFormat.Custom
        DateTimePicker2.CustomFormat = "dd.MM.yyyy"
        DateTimePicker3.Format = DateTimePickerFormat.Custom
        DateTimePicker3.CustomFormat = "dd.MM.yyyy"

        ContextS_Null.Text = ASet.f7_Status0
        ContextS_Red.Text = ASet.f7_Status1
        ContextS_Yellow.Text = ASet.f7_Status2
        ContextS_Green.Text = ASet.f7_Status3
        ContextS_Orange.Text = ASet.f7_Status4
        ContextS_Violett.Text = ASet.f7_Status5
        ContextS_Blau.Text = ASet.f7_Status6
        ContextS_Eisblau.Text = ASet.f7_Status7
        ContextS_Beige.Text = ASet.f7_Status8

        CheckUpper.Checked = ASet.f7_chkUpper

        ' AllowDrop is required for the image file drag-and-drop that the FotoDrop text describes.
        FotoBox.AllowDrop = True

        ToolDataView.ShowItemToolTips = ASet.f7_chkQuickInfo
        ToolTippN.Active = ASet.f7_chkQuickInfo
        ListFeld.ShowItemToolTips = ASet.f7_chkQuickInfo
    End Sub

    Private Sub Form2_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape And isStart Then Me.Close()
    End Sub
    ''' <summary>
    ''' Stores the choice in ASet.f1_Direkt. At start (uStart), the form width stays and TabControl1
    ''' is fitted beside PanelDirekt. For example, client width 940, PanelDirekt 200 and
    ''' TabControl1.Left 10 give 940 - 200 - 20 - 20 = 700. When toggled, the tab width stays and
    ''' the form grows or shrinks instead.
    ''' </summary>
    Private Sub Form2_SetDirekt(SetX As Boolean, Optional uStart As Boolean = False)
        ASet.f1_Direkt = SetX
        But_Direkt.Visible = False
        PictureSTA.Visible = False

        If uStart Then
            If SetX Then
                LabAll.Image = My.Resources.dmaske1
                Dim xx As Integer = Me.ClientSize.Width - PanelDirekt.Width - TabControl1.Left * 2 - 20
                TabControl1.Width = xx
                PanelReg.Width = xx
                But_Direkt.BackgroundImage = My.Resources.dat_left_16
                PictureSTA.Left = PanelDirekt.Left + PanelDirekt.Width - PictureSTA.Width
                PanelDirekt.Visible = True
            Else
                LabAll.Image = My.Resources.dmaske2
                Dim xx As Integer = Me.ClientSize.Width - TabControl1.Left * 2
                TabControl1.Width = xx
                PanelReg.Width = xx
                But_Direkt.BackgroundImage = My.Resources.dat_right_16
                PictureSTA.Left = TabControl1.Width + TabControl1.Left - PictureSTA.Width
                PanelDirekt.Visible = False
            End If
        Else
            ' The tab control is hidden while ClientSize changes, and its width is re-assigned
            ' afterwards, so the tab area keeps the width captured in Breite.
            TabControl1.Visible = False
            Me.Cursor = Cursors.WaitCursor

            If SetX Then
                LabAll.Image = My.Resources.dmaske1
                Dim Breite As Integer = TabControl1.Width
                ' For example, a 700-wide tab area with Left 10 and PanelDirekt 200 gives a client
                ' width of 700 + 200 + 20 + 20 = 940. Without the panel, the same tab area gives
                ' 720.
                Me.ClientSize = New Size(TabControl1.Width + PanelDirekt.Width + TabControl1.Left * 2 + 20, Me.ClientSize.Height)
                TabControl1.Width = Breite
                PanelReg.Width = Breite
                But_Direkt.BackgroundImage = My.Resources.dat_left_16
                PictureSTA.Left = PanelDirekt.Left + PanelDirekt.Width - PictureSTA.Width
                PanelDirekt.Visible = True
            Else
                LabAll.Image = My.Resources.dmaske2
                Dim Breite As Integer = TabControl1.Width
                Me.ClientSize = New Size(TabControl1.Width + TabControl1.Left * 2, Me.ClientSize.Height)
                TabControl1.Width = Breite
                PanelReg.Width = Breite
                But_Direkt.BackgroundImage = My.Resources.dat_right_16
                PictureSTA.Left = PanelReg.Left + PanelReg.Width - PictureSTA.Width
                PanelDirekt.Visible = False
            End If
            TabControl1.Visible = True
            Me.Cursor = Cursors.Default
        End If

        Panel_Info.Width = TabControl1.Width
        Panel_Info.Left = TabControl1.Left

        ' The underline reaches from 20 pixels left of FileText to 10 pixels past the left edge of
        ' PictureSTA.
        LabFile_Under.Left = FileText.Left - 20
        LabFile_Under.Width = PictureSTA.Left - FileText.Left + 10

        ' Lab_Other2 frames RtfBox with a 2-pixel margin on every side.
        Lab_Other2.Left = RtfBox.Left - 2
        Lab_Other2.Top = RtfBox.Top - 2
        Lab_Other2.Width = RtfBox.Width + 4
        Lab_Other2.Height = RtfBox.Height + 4
        Lab_Other2.Visible = True

        ' The header is recomputed because FileText's width depends on the new client width.
        Call Form2_HeadLine()

        But_Direkt.Left = PictureSTA.Left + PictureSTA.Width - But_Direkt.Width
        But_Direkt.Visible = True
        PictureSTA.Visible = True
    End Sub
    ''' <summary>
    ''' Lays out the header row from left to right: LabAll (140 wide in direct mode, otherwise 100),
    ''' the small photo if present, Mad40, then FileText filling the rest. For example, with client
    ''' 940, LabAll.Left 10, Mad40 20, PictureSTA 30, Bez092 40 and no photo, FileText gets 940 - 10
    ''' - 140 - 20 - 30 - 40 - 26 = 674.
    ''' </summary>
    Private Sub Form2_HeadLine()
        FotoBoxSmall.Visible = False
        PictureSTA.BackColor = STA_Neutral

        If ASet.f1_Direkt Then LabAll.Width = 140 Else LabAll.Width = 100
        If FotoBoxSmall.Image IsNot Nothing Then
            FotoBoxSmall.Left = LabAll.Left + LabAll.Width
            Mad40.Left = FotoBoxSmall.Left + FotoBoxSmall.Width
            FileText.Left = LabAll.Left + LabAll.Width + FotoBoxSmall.Width + Mad40.Width
            FileText.Width = Me.ClientSize.Width - LabAll.Left - LabAll.Width - FotoBoxSmall.Width - Mad40.Width - PictureSTA.Width - Bez092.Width - 26
            FotoBoxSmall.Visible = True
        Else
            Mad40.Left = LabAll.Left + LabAll.Width + 2
            FileText.Left = LabAll.Left + LabAll.Width + Mad40.Width
            FileText.Width = Me.ClientSize.Width - LabAll.Left - LabAll.Width - Mad40.Width - PictureSTA.Width - Bez092.Width - 26
            FileTextLab.Left = FileText.Left + 6
        End If

        ' Only an edited record gets its status colour; a new record keeps STA_Neutral.
        If Form2View Then Call Form2_SetSTA(DataIndex)

        ' The underline follows FileText, which may have moved above.
        LabFile_Under.Left = FileText.Left - 20
        LabFile_Under.Width = PictureSTA.Left - FileText.Left + 10
    End Sub

    ''' <summary>
    ''' While the user drags the border after loading, the eight section labels are hidden. This
    ''' handler does not show them again.
    ''' </summary>
    Private Sub Form2_ResizeBegin(sender As Object, e As System.EventArgs) Handles Me.ResizeBegin
        If isStart Then
            Lab_Post.Visible = False
            Lab_Lnk.Visible = False
            Lab_Privat.Visible = False
            Lab_Office.Visible = False
            Lab_Other.Visible = False
            Lab_ZA.Visible = False
            Lab_ZB.Visible = False
            Lab_ZC.Visible = False
        End If
    End Sub
    Private Sub Form2_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd
        If isStart Then
            ' The same minimum widths as in Load apply, but here the height minimum of 610 is
            ' enforced on its own.
            If ASet.f1_Direkt Then
                If Me.Width < 960 Then Me.Width = 960
            Else
                If Me.Width < 750 Then Me.Width = 750
            End If
            If Me.Height < 610 Then Me.Height = 610
            ' The final size is stored so the next Form2_Load restores it.
            ASet.f2_Width = Me.Width
            ASet.f2_Height = Me.Height
            Debug.Print("---")
            Debug.Print(Me.Width.ToString)
            Debug.Print(Me.Height.ToString)
            Call TabControl_Set()

            ' The focus call is guarded because FileText may be hidden or disabled at this point.
            If FileText.CanFocus Then FileText.Focus()
        End If
    End Sub

End Class
