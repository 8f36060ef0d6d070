''' <summary>
''' Shows a photo decoded from the shared byte array Form28FotoByte and lets the user flip it,
''' rotate it clockwise, open Form29 and crop a rubber-band selection, then writes the result back
''' as JPEG bytes. Each edit changes FotoBox.Image in place and sets an Edit_ flag, and
''' Set_Button_Enabled derives every button state from those flags, ClipSet and FotoErr. Cropping
''' runs MouseDown (anchor), MouseMove (dashed frame), MouseUp, then FotoBox_ViewImageMark, which
''' clips the frame to the visible picture, maps it to image pixels and builds a preview in Cut_Img
''' that But_Cut commits. Form28OK tells the caller whether the bytes were replaced; Escape and the
''' ESC button close without saving.
''' </summary>
Public Class Form28

    ''' <summary>
    ''' Set only at the end of Load; Escape and the mouse-up crop step react only once it is True.
    ''' </summary>
    Private IsStart As Boolean
    ''' <summary>
    ''' True when the bytes could not be decoded; it blocks selection and hides every edit button.
    ''' </summary>
    Private FotoErr As Boolean
    Private SaveID As Boolean
    ''' <summary>
    ''' Any of these flags set, or Edit_Rotate above zero, enables OK and shows the restore button.
    ''' </summary>
    Private Edit_FlipH As Boolean
    Private Edit_FlipV As Boolean
    Private Edit_Cut As Boolean
    Private Edit_Gamma As Boolean
    ''' <summary>
    ''' Counts rotate clicks and is never reduced, so four turns still count as an edit.
    ''' </summary>
    Private Edit_Rotate As Integer
    ''' <summary>
    ''' Setting this ends the blinking loop in Animation_Cut after its current delay.
    ''' </summary>
    Private Ani_Exit As Boolean
    ''' <summary>
    ''' Current blink phase: True means the next step shows LabCut.
    ''' </summary>
    Private Ani_ZZ As Boolean
    ''' <summary>
    ''' Generation counter: each Animation_Cut call bumps it, so an older loop quits once it sees a
    ''' newer number.
    ''' </summary>
    Private Ani_Gen As Integer
    ''' <summary>
    ''' True while a crop preview waits in Cut_Img; Cut and CutEsc are enabled and the other edit
    ''' buttons are hidden.
    ''' </summary>
    Private ClipSet As Boolean '  MARK IMG
    ''' <summary>
    ''' Mouse-down anchor point in FotoBox client coordinates.
    ''' </summary>
    Private vX As Integer
    Private vY As Integer
    ''' <summary>
    ''' Normalized selection rectangle in client coordinates, later clipped to the visible picture.
    ''' </summary>
    Private oL As Integer
    Private oT As Integer
    Private oW As Integer
    Private oH As Integer
    ''' <summary>
    ''' True from a left press on a loaded photo until mouse up; MouseMove and FotoBox_Click act
    ''' only while it is set.
    ''' </summary>
    Private Cut_Tape As Boolean
    Private Cut_Err As Boolean
    ''' <summary>
    ''' Cropped bitmap held until But_Cut puts it into FotoBox.
    ''' </summary>
    Private Cut_Img As Image
    ''' <summary>
    ''' Holds the on-screen orange frame first, then is reused as the source rectangle in image
    ''' pixels.
    ''' </summary>
    Private Band As Rectangle = New Rectangle
    Private DblClkRectangle As Rectangle = New Rectangle
    ''' <summary>
    ''' Guards FotoBox_ViewImageMark against re-entry while it is running.
    ''' </summary>
    Private NoCutFoto As Boolean

    Private Sub Form28_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If Form28FileName = "" Then
            Text = "Foto bearbeiten ..."
        Else
            Text = "Foto " & ANF & Form28FileName & ANF & " hinzufügen ..."
        End If

        ' In normal state, PointToScreen(0,0).Y minus Location.Y is the title bar and border
        ' height; it is added to Top and taken from Height, so the bottom stays put. Example:
        ' offset 31, stored top 100, height 600 gives Top 131 and Height 569, bottom still at 700.
        If Form28Winstate = FormWindowState.Normal Then

            Me.Top = Form28Top + (PointToScreen(New Point(0, 0)).Y - Location.Y)
            Dim XX = Me.Top - Form28Top
            Me.Left = Form28Left
            Me.Width = Form28Width
            Me.Height = Form28Height - XX

        Else

            ' Otherwise the window is made three quarters of the stored size and centred in it:
            ' width 1200 becomes 900, placed 150 pixels in from the stored left.
            Me.Width = Form28Width / 4 * 3
            Me.Height = Form28Height / 4 * 3
            Me.Left = Form28Left + (Form28Width / 2 - (Me.Width / 2))
            Me.Top = Form28Top + (Form28Height / 2 - (Me.Height / 2))

        End If

        Set_Color()

        ToolTippN.Active = ASet.f7_chkQuickInfo

        ' Results are cleared before loading, so closing by any route other than OK reports False.
        SaveID = False
        Form28OK = False

        IsStart = True

        Foto_Load()

    End Sub

    Private Sub Form28_ResizeEnd(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd

        Ani_Exit = True
        Cut_Img = Nothing

        ClipSet = False

        Set_Button_Enabled()

    End Sub

    Private Sub Form28_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape And IsStart = True Then Me.Close()
    End Sub

    Private Sub Set_Color()

        If ASet.f1_DarkMode = True Then

            BackColor = ASet.f7_Color0

            FotoBox.BackColor = Color.FromArgb(50, 50, 50)

            Bez_Pixel.BackColor = Color.FromArgb(50, 50, 50)
            Bez_Pixel.ForeColor = Color.Gainsboro

            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_FlipH.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_FlipV.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Rotate.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Org.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Gamma.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Cut.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_CutEsc.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_FlipH.BackColor = Color.FromArgb(70, 70, 70)
            But_FlipV.BackColor = Color.FromArgb(70, 70, 70)
            But_Rotate.BackColor = Color.FromArgb(70, 70, 70)
            But_Org.BackColor = Color.FromArgb(70, 70, 70)
            But_Gamma.BackColor = Color.FromArgb(70, 70, 70)
            But_Cut.BackColor = Color.FromArgb(70, 70, 70)
            But_CutEsc.BackColor = Color.FromArgb(70, 70, 70)

            But_OK.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
            But_FlipH.ForeColor = Color.White
            But_FlipV.ForeColor = Color.White
            But_Rotate.ForeColor = Color.White
            But_Org.ForeColor = Color.White
            But_Gamma.ForeColor = Color.White
            But_Cut.ForeColor = Color.White
            But_CutEsc.ForeColor = Color.White

        End If

    End Sub

    Private Function Foto_Load() As Boolean

        ' A decode failure does not stop the routine; it leaves Err set, which picks the
        ' placeholder branch below. The edit flags are reset in both cases.
        On Error Resume Next

        Dim FotoFile As Image = Image.FromStream(New System.IO.MemoryStream(Form28FotoByte))

        Foto_Load = False

        Edit_Cut = False
        Edit_FlipH = False
        Edit_FlipV = False
        Edit_Gamma = False
        Edit_Rotate = 0

        If Err.Number = 0 Then

            Foto_Load = True
            FotoErr = False

            FotoBox.Image = FotoFile
            InfoSize(FotoFile)

        Else

            FotoErr = True
            Bez_Pixel.Text = "Foto konnte nicht geladen werden."

            If ASet.f1_DarkMode = True Then
                FotoBox.Image = My.Resources.NoFoto2
            Else
                FotoBox.Image = My.Resources.NoFoto1
            End If

        End If

        Set_Button_Enabled()

        On Error GoTo 0

    End Function

    ''' <summary>
    ''' Three steps run in order, and the last one overrides the others. OK is only switched on
    ''' here, and only the error step switches it off.
    ''' </summary>
    Private Sub Set_Button_Enabled()

        If Edit_FlipH = True Or Edit_FlipV = True Or Edit_Cut = True Or Edit_Gamma = True Or Edit_Rotate > 0 Then
            But_OK.Enabled = True
            If Form28FotoByte IsNot Nothing Then
                But_Org.Visible = True
            Else
                But_Org.Visible = False
            End If
        Else
            But_Org.Visible = False
        End If

        ' While a crop preview is pending, only Cut and CutEsc are offered, so the image under the
        ' selection is not changed before the cut.
        If ClipSet = True Then
            But_Cut.Enabled = True
            But_CutEsc.Enabled = True
            But_FlipH.Visible = False
            But_FlipV.Visible = False
            But_Gamma.Visible = False
            But_Rotate.Visible = False
        Else
            But_Cut.Enabled = False
            But_CutEsc.Enabled = False
            But_FlipH.Visible = True
            But_FlipV.Visible = True
            But_Gamma.Visible = True
            But_Rotate.Visible = True
        End If

        ' A failed decode or missing bytes hides or disables every edit control, whatever the
        ' flags say.
        If FotoErr = True Or Form28FotoByte Is Nothing Then
            But_OK.Enabled = False
            But_Org.Visible = False
            But_Cut.Enabled = False
            But_FlipH.Visible = False
            But_FlipV.Visible = False
            But_Gamma.Visible = False
            But_Rotate.Visible = False
        End If

    End Sub

    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click

        On Error Resume Next

        ' The current FotoBox image is always re-encoded as JPEG, whatever its source format, and
        ' replaces the caller's byte array.
        Dim ms As New System.IO.MemoryStream
        FotoBox.Image.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)

        Form28FotoByte = ms.ToArray

        Form28OK = True

        Me.Close()

        On Error GoTo 0

    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click

        Form28OK = False

        Me.Close()

    End Sub

    Private Sub But_Org_Click(sender As Object, e As EventArgs) Handles But_Org.Click

        ' Edits change only FotoBox.Image and the bytes change only on OK, so decoding them again
        ' brings back the untouched original.
        FotoBox.Image = Image.FromStream(New System.IO.MemoryStream(Form28FotoByte))

        Edit_Cut = False
        Edit_FlipH = False
        Edit_FlipV = False
        Edit_Gamma = False
        Edit_Rotate = 0

        InfoSize(FotoBox.Image)

        Set_Button_Enabled()

    End Sub

    ''' <summary>
    ''' Commits the pending crop preview. Edit_Cut is set even when no preview exists; in that case
    ''' only the restore button is hidden.
    ''' </summary>
    Private Sub But_Cut_Click(sender As Object, e As EventArgs) Handles But_Cut.Click

        Edit_Cut = True

        If Cut_Img IsNot Nothing Then

            FotoBox.Image = Cut_Img
            InfoSize(FotoBox.Image)

        Else

            But_Org.Visible = False

        End If

        ' Stops the blinking and clears ClipSet, so the edit buttons return and Cut/CutEsc are
        ' disabled.
        Ani_Exit = True
        ClipSet = False
        SaveID = True

        Set_Button_Enabled()

    End Sub

    Private Sub But_CutEsc_Click(sender As Object, e As EventArgs) Handles But_CutEsc.Click

        If ClipSet = True Then

            ' Restores the plain size text in place of the marked-size text, and Refresh wipes the
            ' frames, which were drawn on the control surface and not into the image.
            InfoSize(FotoBox.Image)

            Cut_Img = Nothing

            vX = 0
            vY = 0
            oL = 0
            oT = 0
            oW = 0
            oH = 0

            FotoBox.Refresh()

            Ani_Exit = True
            ClipSet = False

        End If

        Set_Button_Enabled()

    End Sub

    Private Sub But_FlipH_Click(sender As Object, e As EventArgs) Handles But_FlipH.Click

        ' Flipping twice gives back the original image, so the flag toggles instead of staying
        ' set.
        If Edit_FlipH = False Then
            Edit_FlipH = True
            SaveID = True
        Else
            Edit_FlipH = False
        End If

        Image_FlipHorizontal()

        Set_Button_Enabled()

    End Sub

    Private Sub But_FlipV_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles But_FlipV.Click

        If Edit_FlipV = False Then
            Edit_FlipV = True
            SaveID = True
        Else
            Edit_FlipV = False
        End If

        Image_FlipVertikal()

        Set_Button_Enabled()

    End Sub

    Private Sub But_Rotate_Click(sender As Object, e As EventArgs) Handles But_Rotate.Click

        SaveID = True

        Edit_Rotate += 1

        Image_RotateRight()

        Set_Button_Enabled()

    End Sub

    Private Sub But_Gamma_Click(sender As Object, e As EventArgs) Handles But_Gamma.Click

        ' Form29 is shown modally and its default instance is then released, so the next use
        ' creates a new one. Only a True Form29OK marks the image as edited.
        Form29.ShowDialog()
        Form29 = Nothing

        If Form29OK = True Then
            SaveID = True
            Edit_Gamma = True
            Set_Button_Enabled()
        End If

    End Sub

    ''' <summary>
    ''' Writes the pixel size, with a marked suffix for crop previews. Bez_Info shows only when both
    ''' sides are under 256: 200 x 300 hides it because the height is not below 256.
    ''' </summary>
    Private Sub InfoSize(ByVal PixImage As Image, Optional ByVal MarkImage As Boolean = False)

        If PixImage IsNot Nothing Then

            If MarkImage = True Then
                Bez_Pixel.Text = PixImage.Width & " x " & PixImage.Height & " Pixel markiert ..."
            Else
                Bez_Pixel.Text = PixImage.Width & " x " & PixImage.Height & " Pixel"
            End If

            Bez_Pixel.BackColor = FotoBox.BackColor

            If PixImage.Width < 256 And PixImage.Height < 256 Then
                Bez_Info.Visible = True
            Else
                Bez_Info.Visible = False
            End If

        End If

    End Sub

#Region "Foto bearbeiten"

    ''' <summary>
    ''' RotateFlip changes the image object in place. Flips keep the size, so unlike rotation no
    ''' InfoSize call is needed.
    ''' </summary>
    Private Sub Image_FlipHorizontal()

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim Bild = FotoBox.Image

        Bild.RotateFlip(RotateFlipType.RotateNoneFlipX)

        FotoBox.Image = Bild

        Me.Cursor = Cursors.Default

        On Error GoTo 0

    End Sub

    Private Sub Image_FlipVertikal()

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim Bild = FotoBox.Image

        Bild.RotateFlip(RotateFlipType.RotateNoneFlipY)

        FotoBox.Image = Bild

        Me.Cursor = Cursors.Default

        On Error GoTo 0

    End Sub

    Private Sub Image_RotateRight()

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim Bild = FotoBox.Image

        Bild.RotateFlip(RotateFlipType.Rotate90FlipNone)

        FotoBox.Image = Bild

        ' A quarter turn swaps width and height, so the size text is refreshed.
        InfoSize(FotoBox.Image)

        Me.Cursor = Cursors.Default

        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Acts only while Cut_Tape is set; it drops any earlier crop preview, stops the blinking and
    ''' erases the drawn frames.
    ''' </summary>
    Private Sub FotoBox_Click(sender As Object, e As EventArgs) Handles FotoBox.Click

        If Cut_Tape = True Then

            InfoSize(FotoBox.Image)

            Cut_Img = Nothing

            Ani_Exit = True
            ClipSet = False

            FotoBox.Refresh()

            Set_Button_Enabled()

        End If

    End Sub

    Private Sub FotoBox_MouseDown(sender As Object, e As MouseEventArgs) Handles FotoBox.MouseDown

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left And FotoErr = False Then

            ' Builds the system double-click area centred on the press point.
            DblClkRectangle = New Rectangle(e.X - (SystemInformation.DoubleClickSize.Width / 2),
                                            e.Y - (SystemInformation.DoubleClickSize.Height / 2),
                                            SystemInformation.DoubleClickSize.Width,
                                            SystemInformation.DoubleClickSize.Height)

            vX = e.X
            vY = e.Y

            ' The rectangle is reset, so a press with no drag leaves zero size and
            ' FotoBox_ViewImageMark does nothing.
            oL = 0
            oT = 0
            oW = 0
            oH = 0

            Cut_Tape = True

        End If

        Cut_Err = False
        ' Any press stops the blinking of an earlier selection, and Refresh erases its frames.
        Ani_Exit = True

        FotoBox.Refresh()

        On Error GoTo 0

    End Sub

    Private Sub FotoBox_MouseMove(sender As Object, e As MouseEventArgs) Handles FotoBox.MouseMove

        On Error Resume Next

        If e.Button = Windows.Forms.MouseButtons.Left And Cut_Tape = True Then

            ' The frame is drawn on the control, not into the image, so each move first repaints
            ' to erase the previous frame.
            FotoBox.Refresh()

            ' Normalizes the drag in any direction to a top-left corner plus a positive size.
            ' Example: anchor (100,80) and pointer (40,120) give oL 40, oT 80, oW 60, oH 40. If
            ' the pointer is level with the anchor on either axis, no branch matches and the last
            ' rectangle is kept.
            If e.X > vX And e.Y > vY Then
                oL = vX
                oT = vY
                oW = (e.X - vX)
                oH = (e.Y - vY)
            Else
                If e.X < vX And e.Y < vY Then
                    oL = e.X
                    oT = e.Y
                    oW = vX - e.X
                    oH = vY - e.Y
                Else
                    If e.X < vX And e.Y > vY Then
                        oL = e.X
                        oT = vY
                        oW = vX - e.X
                        oH = e.Y - vY
                    Else
                        If e.X > vX And e.Y < vY Then
                            oL = vX
                            oT = e.Y
                            oW = e.X - vX
                            oH = vY - e.Y
                        End If
                    End If
                End If
            End If

            ' Width and height are reduced by one so the outline stays inside the dragged extent.
            Dim Biat As New Rectangle(oL, oT, oW - 1, oH - 1)

            Dim circle As Graphics = FotoBox.CreateGraphics
            Dim dash As Pen = New Pen(Color.White, 2)
            Dim dashValues() As Single = {6, 2}
            dash.DashPattern = dashValues

            circle.DrawRectangle(dash, Biat)
            dash.Dispose()
            circle.Dispose()

        End If

        On Error GoTo 0

    End Sub

    Private Sub FotoBox_MouseUp(sender As Object, e As MouseEventArgs) Handles FotoBox.MouseUp

        ' A selection is evaluated only on a left release that follows a press on a loaded photo.
        If e.Button = Windows.Forms.MouseButtons.Left And IsStart = True And Cut_Tape = True Then

            FotoBox.Refresh()

            FotoBox_ViewImageMark()
        End If

        Cut_Tape = False

        Set_Button_Enabled()

    End Sub

    Private Sub FotoBox_ViewImageMark()

        On Error Resume Next

        If NoCutFoto = False Then

            NoCutFoto = True

            Dim CutX As Integer
            Dim CutY As Integer
            Dim CutW As Integer
            Dim CutH As Integer
            Dim PBX As Integer
            Dim PBY As Integer
            Dim PTX As Integer

            ' A selection of zero size, for example a plain click, skips all of the cropping.
            If oW > 0 And oH > 0 Then

                But_OK.Enabled = False
                But_Org.Visible = False
                But_Cut.Enabled = False
                But_FlipH.Visible = False
                But_FlipV.Visible = False
                But_Gamma.Visible = False
                But_Rotate.Visible = False

                ' The real pixel size is kept here, because PTX and PTY are rescaled to the
                ' displayed size below.
                CutX = FotoBox.Image.Width
                CutY = FotoBox.Image.Height

                PBX = FotoBox.Width
                PBY = FotoBox.Height
                Dim PBR As Single = PBX / PBY
                PTX = FotoBox.Image.Width
                Dim PTY = FotoBox.Image.Height
                Dim PTR As Single = PTX / PTY

                ' Both branches compute the same aspect-preserving fit of the image into the box.
                ' Example: box 800x600 (ratio 1.33) and image 1600x900 (ratio 1.78) give PTY = 900
                ' / (1600/800) = 450 and PTX = 800.
                If PTX <= PBX Or PTY <= PBY Then
                    If PTR <= PBR Then
                        PTX = PTX / (PTY / PBY)
                        PTY = PBY
                    Else
                        PTY = PTY / (PTX / PBX)
                        PTX = PBX
                    End If
                Else
                    If PTR <= PBR Then
                        PTX = PTX / (PTY / PBY)
                        PTY = PBY
                    Else
                        PTY = PTY / (PTX / PBX)
                        PTX = PBX
                    End If
                End If

                ' The fitted picture is centred, so its offsets in the box are PBL and PBT: 0 and
                ' 300 - 225 = 75 for the example above.
                Dim PBL = (PBX / 2) - (PTX / 2)
                Dim PBT = (PBY / 2) - (PTY / 2)

                ' Clips the selection to the picture area. Example: oT 50 with oH 100 and PBT 75
                ' gives oH = 100 - 75 + 50 = 75 and oT = 75.
                If oL < PBL Then
                    oW = oW - PBL + oL
                    oL = PBL
                End If

                If oT < PBT Then
                    oH = oH - PBT + oT
                    oT = PBT
                End If

                ' Trims the right and bottom edges that reach past the picture.
                If oL + oW > PBL + PTX Then
                    oW -= oL + oW - (PBL + PTX)
                End If

                If oT + oH > PBT + PTY Then
                    oH -= oT + oH - (PBT + PTY)
                End If

                ' The orange frame is inset by one pixel on each side, inside the clipped
                ' selection.
                Band.X = oL + 1
                Band.Y = oT + 1
                Band.Width = oW - 2
                Band.Height = oH - 2

                Dim pn As New Pen(Color.DarkOrange, 2)
                Dim gx As Graphics = FotoBox.CreateGraphics()
                gx.DrawRectangle(pn, Band)
                gx.Dispose()
                pn.Dispose()

                ' Converts screen coordinates to image pixels with the factor real size /
                ' displayed size. In the example the factor is 1600/800 = 2, so oL 100 maps to X
                ' 200 and oT 75 maps to Y 0.
                Band.X = (CutX / PTX) * (oL - PBL)
                Band.Y = (CutY / PTY) * (oT - PBT)
                Band.Width = (CutX / PTX) * oW
                Band.Height = (CutY / PTY) * oH

                ' Any error raised above, which On Error Resume Next let pass, cancels the crop
                ' and clears the selection state.
                If Err.Number = 0 Then

                    Ani_Exit = True
                    Ani_ZZ = False

                    ' Ani_Exit is set before cropping to end any running loop. It is cleared only
                    ' on success, so the Animation_Cut call below blinks after a good crop and
                    ' stops at once after a failed one.
                    Cut_Img = FotoBox_CutImage(FotoBox.Image, Band)
                    If Cut_Img IsNot Nothing Then

                        InfoSize(Cut_Img, True)

                        Ani_Exit = False
                        Ani_ZZ = True

                        ClipSet = True
                    Else
                        Cut_Img = Nothing
                        Band = Nothing
                        Cut_Err = True
                        ClipSet = False
                    End If

                Else

                    Cut_Img = Nothing
                    Band = Nothing
                    Cut_Err = True
                    ClipSet = False

                End If

                Animation_Cut()

                Set_Button_Enabled()

            End If

            NoCutFoto = False

        End If

        Me.Cursor = Cursors.WaitCursor

        ' An error anywhere in this routine drops the pending selection and refreshes the buttons.
        If Err.Number > 0 Then
            ClipSet = False
            Set_Button_Enabled()
        End If

        NoCutFoto = False

        Me.Cursor = Cursors.Default

        On Error GoTo 0

    End Sub

    Private Function FotoBox_CutImage(ByVal SourceImage As Image, ByVal Region As Rectangle) As Image

        On Error Resume Next

        ' A region of zero or negative size makes the bitmap constructor fail. That sets Err, so
        ' the routine returns Nothing and erases the frames.
        Dim bmp As New Bitmap(Region.Width, Region.Height)
        Using Grafx As Graphics = Graphics.FromImage(bmp)

            Dim test As New Rectangle(0, 0, Region.Width, Region.Height)

            Grafx.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            Grafx.PixelOffsetMode = Drawing2D.PixelOffsetMode.HighQuality
            Grafx.CompositingQuality = Drawing2D.CompositingQuality.HighQuality

            ' Copies the source region into the whole new bitmap at 1:1, with high-quality
            ' sampling settings.
            Grafx.DrawImage(SourceImage, test, Region, GraphicsUnit.Pixel)

        End Using

        If Err.Number = 0 Then
            FotoBox_CutImage = bmp
        Else

            Cut_Err = True
            FotoBox.Refresh()
            Cut_Tape = False

            FotoBox_CutImage = Nothing

        End If

        On Error GoTo 0

    End Function

    Private Async Sub Animation_Cut()

        ' Runs on the UI thread: each call takes a new generation number, and an older loop that
        ' wakes from its delay with a stale number leaves without touching LabCut.
        Ani_Gen += 1
        Dim MyGen As Integer = Ani_Gen

        LabCut.Visible = False

        ' LabCut is hidden at the start and then switches every 400 ms, a full cycle of 800 ms,
        ' until Ani_Exit is set or a newer call takes over.
        Do Until Ani_Exit = True Or MyGen <> Ani_Gen

            If Ani_ZZ = True Then

                Await Task.Delay(400)
                If MyGen <> Ani_Gen Then Exit Sub
                LabCut.Visible = True
                Ani_ZZ = False

            Else

                Await Task.Delay(400)
                If MyGen <> Ani_Gen Then Exit Sub
                Ani_ZZ = True
                LabCut.Visible = False

            End If

        Loop

        LabCut.Visible = False

    End Sub

#End Region

End Class
