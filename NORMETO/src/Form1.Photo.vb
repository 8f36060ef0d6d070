' Builds and shows the photo of a record: Foto_Load decodes the record's FotoBytes, scales and
' centres it on a box-sized bitmap, and keeps that bitmap in FotoB and the draw rectangle in
' FotoX/FotoY/FotoW/FotoH. Foto_Alpha reuses FotoB and that rectangle to paint a faded copy, so it
' only works after Foto_Load has set them. Foto_LoadBig renders a larger preview into FotoBig,
' which the mouse handlers show, hide and animate through FotoBig_Run and FotoBig_ZZ. Most
' handlers also mark the photo as the copy target and call Menu_CopyFotoSet so the copy menu
' follows whether the current record has a photo.
Imports System.IO
Imports System.IO.Compression
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.Math

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True unless any step raised an error. Under On Error Resume Next a failing step is
    ''' skipped and the code goes on, so the result comes only from the Err.Number check at the end.
    ''' </summary>
    Private Function Foto_Load(ByVal ID As Integer, ByVal uGeb As String) As Boolean
        'True = erfolgreich
        On Error Resume Next
        Foto_Load = True
        ' Clears both picture boxes before decoding, so a failed load leaves no stale photo
        ' behind.
        FotoBox.Image = Nothing : FotoBox.Tag = Nothing
        FotoBox.Enabled = False
        Dim oldBig As Image = FotoBig.Image
        FotoBig.Image = Nothing : FotoBig.Tag = Nothing
        ' The old preview image is detached before it is disposed, so FotoBig never holds a
        ' disposed image.
        If oldBig IsNot Nothing Then oldBig.Dispose()
        FotoBig.Visible = False
        Dim bW As Integer = FotoBox.Width
        Dim bH As Integer
        ' When age or star display is on and a birthday is given, the box is made shorter by the
        ' FotoYear height, leaving room for the year label that Foto_SetView puts under it.
        If ASet.f7_chkAge Or ASet.f7_chkStern Then
            If uGeb <> "" Then
                bH = TextAdress.Height - FotoYear.Height
            Else
                bH = TextAdress.Height
            End If
        Else
            bH = TextAdress.Height
        End If
        FotoBox.Height = bH
        Dim bx As Image = Image.FromStream(New MemoryStream(DATA(ID).FotoBytes))
        Dim bW1 As Integer = bx.Width
        Dim bH1 As Integer = bx.Height
        ' Width/height ratios of the box and of the photo. Comparing them decides which side fills
        ' the box.
        Dim bxyS As Single = CSng(bW / bH)
        Dim bxyT As Single = CSng(bW1 / bH1)

        ' Each branch works the same way. A photo at least as tall (relative to the box) fills the
        ' height, and a wider one fills the width. Example: box 120x160 (ratio 0.75) and photo
        ' 400x300 (ratio 1.33) give bH1 = 300/(400/120) = 90 and bW1 = 120.
        If bW1 <= bW Or bH1 <= bH Then
            If bW1 <= bW And bH1 <= bH Then
                If bxyT <= bxyS Then
                    bW1 = CInt(bW1 / (bH1 / bH))
                    bH1 = bH
                Else
                    bH1 = CInt(bH1 / (bW1 / bW))
                    bW1 = bW
                End If
            Else
                If bxyT <= bxyS Then
                    bW1 = CInt(bW1 / (bH1 / bH))
                    bH1 = bH
                Else
                    bH1 = CInt(bH1 / (bW1 / bW))
                    bW1 = bW
                End If

            End If
        Else
            If bxyT <= bxyS Then
                bW1 = CInt(bW1 / (bH1 / bH))
                bH1 = bH
            Else
                bH1 = CInt(bH1 / (bW1 / bW))
                bW1 = bW
            End If
        End If

        ' Bitmap the size of the box; the photo is centred on it over the box background colour.
        Dim bV As New Bitmap(bW, bH)
        Using g As Graphics = Graphics.FromImage(bV)
            g.Clear(FotoBox.BackColor)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

            ' A photo smaller than the box in both directions is drawn at its own size, centred,
            ' and the scaled size from above is not used. Otherwise the scaled size is centred.
            ' With the example above: FotoX = 60-60 = 0 and FotoY = 80-45 = 35.
            If bx.Width < FotoBox.Width And bx.Height < FotoBox.Height Then
                FotoX = CInt((FotoBox.Width / 2) - (bx.Width / 2))
                FotoY = CInt((FotoBox.Height / 2) - (bx.Height / 2))
                FotoW = bx.Width
                FotoH = bx.Height
            Else
                FotoX = CInt((bW / 2) - (bW1 / 2))
                FotoY = CInt((bH / 2) - (bH1 / 2))
                FotoW = bW1
                FotoH = bH1
            End If
            'LOAD & COPY
            If DATA(ID).TodesTag <> "" Then 'Grayscale
                Dim bxG As Image = Image_GrayScale(bx)
                If bxG IsNot Nothing AndAlso bxG IsNot bx Then bx.Dispose() : bx = bxG
            End If
            g.DrawImage(bx, New Rectangle(FotoX, FotoY, FotoW, FotoH))
            ' Photos with a side of exactly 800 pixels get an 8x8 badge in the bottom-right
            ' corner.
            If bx.Width = 800 Or bx.Height = 800 Then
                g.DrawImage(My.Resources.foto_minsize_8, bW - 8, bH - 8, 8, 8)
            End If
            Dim p1 As New Pen(Color.Gainsboro, 1)
            If Grund.ASet.f1_DarkMode Then
                p1.Color = Color.FromArgb(140, 140, 140)
            End If
            ' One-pixel frame: Gainsboro in light mode, grey 140 in dark mode.
            g.DrawRectangle(p1, 0, 0, bW - 1, bH - 1)
        End Using
        If bx IsNot Nothing Then bx.Dispose()
        ' The previous composed bitmap is released before FotoB takes the new one, unless they are
        ' the same object.
        If FotoB IsNot Nothing AndAlso FotoB IsNot bV Then FotoB.Dispose()
        FotoB = bV
        If Grund.ASet.f1_DarkMode Then
            FotoBox.BackColor = Color.FromArgb(38, 38, 38)
        Else
            FotoBox.BackColor = Color.FromArgb(255, 255, 255)
        End If

        ' With the animation setting on, the photo goes through Foto_Alpha with alpha 230 instead
        ' of being assigned to FotoBox directly.
        If ASet.f7_ChkFotoAni Then
            'animation
            Foto_Alpha(bV, 230)
        Else
            'kein Effekt
            FotoBox.Image = bV
            FotoBox.Visible = True
        End If

        ' The photo name in Tag is what FotoBox_MouseEnter checks before it opens the preview.
        FotoBox.Tag = DATA(ID).FotoName
        ' Uses a fixed 4-pixel gap here, where Foto_SetView uses the status picture width.
        FotoBox.Left = PanelALL.Width - FotoBox.Width - 4 - FotoBoxStatus
        FotoBox.Enabled = True
        'FotoBig
        FotoBig.Image = Nothing
        ' On any error the boxes go back to the empty, disabled state and the function returns
        ' False.
        If Err.Number > 0 Then
            Foto_Load = False

            FotoBox.Image = Nothing : FotoBox.Tag = Nothing
            FotoBox.Enabled = False
            FotoBig.Image = Nothing : FotoBig.Tag = Nothing
            FotoBig.Visible = False

        End If
        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Repaints FotoB on a box-sized bitmap and covers the photo rectangle with the box background
    ''' at alpha fRGB (0 = no veil, 255 = fully covered). This needs FotoB and
    ''' FotoX/FotoY/FotoW/FotoH from Foto_Load. If an error occurs, it returns the NoFoto resource
    ''' that matches the mode.
    ''' </summary>
    Private Function Foto_Alpha(ByVal quellImage As Image, ByVal fRGB As Integer) As Image
        On Error Resume Next
        Dim bV As New Bitmap(FotoBox.Width, FotoBox.Height)
        Using g As Graphics = Graphics.FromImage(bV)
            g.Clear(FotoBox.BackColor)
            g.DrawImage(FotoB, New Rectangle(0, 0, FotoB.Width, FotoB.Height))

            g.FillRectangle(New SolidBrush(Color.FromArgb(fRGB, FotoBox.BackColor)), New Rectangle(FotoX, FotoY, FotoW, FotoH))

            Dim p1 As New Pen(Color.Gainsboro, 1)
            If Grund.ASet.f1_DarkMode Then
                p1.Color = Color.FromArgb(140, 140, 140)
            End If
            g.DrawRectangle(p1, 0, 0, FotoBox.Width - 1, FotoBox.Height - 1)
        End Using

        If Err.Number = 0 Then
            Foto_Alpha = bV
        Else
            If Grund.ASet.f1_DarkMode Then
                Foto_Alpha = My.Resources.NoFoto2
            Else
                Foto_Alpha = My.Resources.NoFoto1
            End If

        End If

        On Error GoTo 0
    End Function

    ''' <summary>
    ''' Lays out FotoBox, the FotoYear label under it and the status picture to its right, all
    ''' aligned to TextAdress. The status width is counted only when the status option is on.
    ''' </summary>
    Private Sub Foto_SetView(ByVal ID As Integer)
        Dim FotoStaW As Integer
        If Grund.ASet.f7_chkStatus Then
            FotoStaW = PictureSTA.Width
        Else
            FotoStaW = 0
        End If

        FotoBox.Left = PanelALL.Width - FotoBox.Width - FotoStaW - FotoBoxStatus
        FotoBox.Top = TextAdress.Top
        FotoBox.Visible = True

        FotoYear.Left = FotoBox.Left
        FotoYear.Top = FotoBox.Top + FotoBox.Height

        FotoYear.Width = FotoBox.Width
        PictureSTA.Left = FotoBox.Left + FotoBox.Width + FotoBoxStatus
        PictureSTA.Top = TextAdress.Top
        PictureSTA.Height = TextAdress.Height

        FotoYear.Left = FotoBox.Left
        FotoYear.Top = FotoBox.Top + FotoBox.Height
        FotoYear.Width = FotoBox.Width
        ' FotoYear is made visible only when age or star display is on, the index is in
        ' 1..DataSumme, a birthday is set and Get_ExactAge returns more than 0. This method never
        ' hides it.
        If Grund.ASet.f7_chkAge Or Grund.ASet.f7_chkStern Then
            If ID > 0 And ID <= Grund.DataSumme Then
                If DATA(ID).Geburtstag IsNot Nothing Then
                    If DATA(ID).Geburtstag <> "" Then
                        Dim uAlter As Integer = Grund.Get_ExactAge(DATA(ID).Geburtstag, DATA(ID).TodesTag)
                        If uAlter > 0 Then
                            FotoYear.Visible = True
                        End If

                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Enables the two copy entries only when the current record has photo bytes. Any error while
    ''' reading the record disables them as well.
    ''' </summary>
    Private Sub Menu_CopyFotoSet()

        On Error Resume Next
        If DATA(Grund.DataIndex).FotoBytes IsNot Nothing Then
            BMenu_Copy.Enabled = True
            Menu_CopyZ.Enabled = True

        Else
            BMenu_Copy.Enabled = False
            Menu_CopyZ.Enabled = False
        End If
        If Err.Number > 0 Then
            BMenu_Copy.Enabled = False
            Menu_CopyZ.Enabled = False
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Sets the copy mode to 2, as the other photo handlers do. It also places the Mark bar 5
    ''' pixels left of the photo at the height of the address text and hides the preview.
    ''' </summary>
    Private Sub FotoBox_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FotoBox.Click
        WhatCopyToClipBoard = 2
        BMenu_Copy.ToolTipText = "Foto In die Zwischenablage kopieren ..."
        Mark.Left = FotoBox.Left - Mark.Width - 5
        Mark.Top = TextAdress.Top
        Mark.Height = TextAdress.Height
        Mark.Visible = True
        MarkBem.Visible = False

        FotoBig.Visible = False
        Menu_CopyFotoSet()
        FotoBox.Focus()
    End Sub

    ''' <summary>
    ''' Stops the preview animation and, unless write protection is on, opens the internal editor on
    ''' the FotoName field.
    ''' </summary>
    Private Sub FotoBox_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles FotoBox.DoubleClick
        FotoBig_Run = False
        FotoBig_ZZ = 0
        FotoBig.Visible = False
        If Grund.Schreibschutz = False Then
            Grund.DataTag = "FotoName"

            Intern_Edit("")

            Menu_CopyFotoSet()
        End If
    End Sub

    Private Sub FotoBox_GotFocus(sender As Object, e As EventArgs) Handles FotoBox.GotFocus

        WhatCopyToClipBoard = 2
        BMenu_Copy.ToolTipText = "Foto In die Zwischenablage kopieren ..."
        Mark.Left = FotoBox.Left - Mark.Width - 5
        Mark.Top = TextAdress.Top
        Mark.Height = TextAdress.Height
        Mark.Visible = True
        MarkBem.Visible = False

        Menu_CopyFotoSet()
        FotoBox.Focus()
    End Sub

    ''' <summary>
    ''' Resets the animation flag and counter before hiding the preview, so the next MouseEnter
    ''' starts the animation again.
    ''' </summary>
    Private Sub FotoBox_MouseClick(sender As Object, e As MouseEventArgs) Handles FotoBox.MouseClick
        'Change FotoBig
        FotoBig_Run = False
        FotoBig_ZZ = 0
        FotoBig.Visible = False

        WhatCopyToClipBoard = 2
        BMenu_Copy.ToolTipText = "Foto In die Zwischenablage kopieren ..."

        Mark.Left = FotoBox.Left - Mark.Width - 5
        Mark.Top = TextAdress.Top
        Mark.Height = TextAdress.Height
        Mark.Visible = True
        MarkBem.Visible = False

        FotoBig.Visible = False
        Menu_CopyFotoSet()
        FotoBox.Focus()
    End Sub

    Private Sub FotoBox_MouseDown(sender As Object, e As MouseEventArgs) Handles FotoBox.MouseDown
        WhatCopyToClipBoard = 2
        BMenu_Copy.ToolTipText = "Foto In die Zwischenablage kopieren ..."
        Mark.Left = FotoBox.Left - Mark.Width - 5
        Mark.Top = TextAdress.Top
        Mark.Height = TextAdress.Height
        Mark.Visible = True
        MarkBem.Visible = False

        FotoBig.Visible = False
        Menu_CopyFotoSet()
        FotoBox.Focus()
    End Sub

    ''' <summary>
    ''' Canvas is 800x800 when either side of the photo is over 400, and 400x400 otherwise.
    ''' FotoBigMaxSize is set to 400 or 320 to match. Example: 1000x500 gives an 800x800 canvas,
    ''' ratio 2 &gt; 1, bH1 = 500/(1000/800) = 400 and bW1 = 800, drawn at (0, 200).
    ''' </summary>
    Private Sub Foto_LoadBig(ByVal ID As Integer) 'BigFoto
        On Error Resume Next
        If DATA(ID).FotoBytes IsNot Nothing Then

            Dim uImage As Image = Image.FromStream(New MemoryStream(DATA(ID).FotoBytes))

            Dim bW As Integer
            Dim bH As Integer
            If uImage.Width > 400 Or uImage.Height > 400 Then
                bW = 800 : bH = 800 : FotoBigMaxSize = 400
            Else
                bW = 400 : bH = 400 : FotoBigMaxSize = 320
            End If


            Dim bW1 As Integer = uImage.Width
            Dim bH1 As Integer = uImage.Height

            Dim bxyW As Single = CSng(bW / bH)
            Dim bxyB As Single = CSng(bW1 / bH1)

            If bW1 <= bW Or bH1 <= bH Then
                If bW1 <= bW And bH1 <= bH Then
                    If bxyB <= bxyW Then
                        bW1 = CInt(bW1 / (bH1 / bH))
                        bH1 = bH
                    Else
                        bH1 = CInt(bH1 / (bW1 / bW))
                        bW1 = bW
                    End If
                Else
                    If bxyB <= bxyW Then
                        bW1 = CInt(bW1 / (bH1 / bH))
                        bH1 = bH
                    Else
                        bH1 = CInt(bH1 / (bW1 / bW))
                        bW1 = bW
                    End If
                End If
            Else
                If bxyB <= bxyW Then
                    bW1 = CInt(bW1 / (bH1 / bH))
                    bH1 = bH
                Else
                    bH1 = CInt(bH1 / (bW1 / bW))
                    bW1 = bW
                End If
            End If

            Dim bxV As New Bitmap(bW, bH)
            Using g As Graphics = Graphics.FromImage(bxV)
                ' A transparent background lets the preview show only the photo and its frame.
                g.Clear(Color.Transparent)
                g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic

                g.DrawImage(uImage, New Rectangle(CInt((bW / 2) - (bW1 / 2)), CInt((bH / 2) - (bH1 / 2)), bW1, bH1))
                ' Same 800-pixel badge as in Foto_Load, but at 16x16.
                If uImage.Width = 800 Or uImage.Height = 800 Then
                    g.DrawImage(My.Resources.foto_minsize_8, bW - 16, bH - 16, 16, 16)
                End If
                Dim p1 As New Pen(Color.FromArgb(140, 140, 140), 1)
                g.DrawRectangle(p1, 0, 0, bW - 1, bH - 1)
            End Using

            FotoBig.Width = bW
            FotoBig.Height = bH

            ' The new image is assigned before the old one is disposed, so the control never shows
            ' a disposed image.
            Dim oldBigImg As Image = FotoBig.Image
            FotoBig.Image = bxV
            If oldBigImg IsNot Nothing AndAlso oldBigImg IsNot bxV Then oldBigImg.Dispose()
            FotoBig.Tag = DATA(ID).FotoName

            Dim Sv As String = ""
            If DATA(ID).FotoDateEdit <> "" Then
                Sv = DATA(ID).FotoDateEdit & vbCrLf
            End If
            ' Tooltip lines: edit date (if any), pixel size, and the byte length of the stored
            ' photo formatted by ByteToString.
            ToolTippN.SetToolTip(FotoBig, Sv & uImage.Width & " x " & uImage.Height & " Pixel" & vbCrLf &
                                 Grund.ByteToString(DATA(ID).FotoBytes.Length, True, False)) 'Bytes 
            uImage.Dispose()


        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' A click on the preview does the same as a double click on the photo: it stops the animation
    ''' and opens the editor when writing is allowed.
    ''' </summary>
    Private Sub FotoBig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FotoBig.Click
        FotoBig_Run = False
        FotoBig_ZZ = 0

        FotoBox.Focus()
        If Grund.Schreibschutz = False Then
            Grund.DataTag = "FotoName"

            Intern_Edit("")

            Menu_CopyFotoSet()
        End If

    End Sub

    ''' <summary>
    ''' Leaving the preview hides it and returns the copy target and marker to the photo.
    ''' </summary>
    Private Sub FotoBig_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles FotoBig.MouseLeave
        FotoBig.Visible = False
        WhatCopyToClipBoard = 2
        BMenu_Copy.ToolTipText = "Foto In die Zwischenablage kopieren ..."
        Mark.Left = FotoBox.Left - Mark.Width - 5
        Mark.Top = TextAdress.Top
        Mark.Height = TextAdress.Height
        Mark.Visible = True
        MarkBem.Visible = False
        Menu_CopyFotoSet()
        FotoBox.Focus()
    End Sub

    ''' <summary>
    ''' Only clears the running flag. The preview stays visible until its own MouseLeave or a click.
    ''' </summary>
    Private Sub FotoBox_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles FotoBox.MouseLeave
        FotoBig_Run = False

    End Sub

    ''' <summary>
    ''' Does something only when a photo is loaded (Tag set). With the fast-mouse option, hovering
    ''' also selects the photo as copy target. The animation is started only when it is not already
    ''' running, with its counter reset to 0.
    ''' </summary>
    Private Sub FotoBox_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles FotoBox.MouseEnter
        If FotoBox.Tag IsNot Nothing Then
            If Grund.ASet.f7_chkFastMouse Then
                WhatCopyToClipBoard = 2
                BMenu_Copy.ToolTipText = "Foto In die Zwischenablage kopieren ..."
                Mark.Left = FotoBox.Left - Mark.Width - 5
                ' The marker top follows FotoBox here, where the other handlers use TextAdress.
                Mark.Top = FotoBox.Top
                Mark.Height = TextAdress.Height
                Mark.Visible = True
                MarkBem.Visible = False
                Menu_CopyFotoSet()
            End If

            If FotoBig_Run = False Then
                FotoBig_ZZ = 0
                FotoBig_Ani()
            End If
        Else
            FotoBig.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the editor on the Geburtstag field, unless write protection is on.
    ''' </summary>
    Private Sub FotoYear_DoubleClick(sender As Object, e As EventArgs) Handles FotoYear.DoubleClick
        Grund.DataTag = "Geburtstag"
        If Grund.Schreibschutz = False Then
            Intern_Edit("")
        End If
    End Sub

    ''' <summary>
    ''' The button has two roles. While ButESC is set, one press clears it and reloads the group
    ''' list from the key stored in its Tag (when not empty). Otherwise it sets GrpBreak while a
    ''' group run is active.
    ''' </summary>
    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        If ButESC Then
            ButESC = False
            If CStr(But_ESC.Tag) <> "" Then
                ListGrpAll_Load(CStr(But_ESC.Tag))
            End If
        Else
            If GrpRun Then
                GrpBreak = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Renames only when the edit was not cancelled, the label is not empty and the rename option
    ''' is on. A name that Data_Exists already finds cancels the edit. With the option off, the
    ''' label change is kept and nothing is renamed.
    ''' </summary>
    Private Sub ListGrpAll_AfterLabelEdit(sender As Object, e As LabelEditEventArgs) Handles ListGrpAll.AfterLabelEdit
        If e.CancelEdit = False And e.Label <> "" And Grund.ASet.f7_RenameNode Then
            If Grund.Data_Exists(e.Label, 0) = False Then
                Rename_File(e.Label)
            Else
                e.CancelEdit = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Label editing is refused when no valid record is selected (DataIndex outside 1..DataSumme).
    ''' </summary>
    Private Sub ListGrpAll_BeforeLabelEdit(sender As Object, e As LabelEditEventArgs) Handles ListGrpAll.BeforeLabelEdit
        If Grund.DataIndex < 1 Or Grund.DataIndex > Grund.DataSumme Then
            e.CancelEdit = True
        End If
    End Sub


End Class
