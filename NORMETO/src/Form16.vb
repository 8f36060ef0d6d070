''' <summary>
''' A colour picker that shows a palette image and applies the chosen colour either to Form1's
''' PanelColor (Form16View 0) or to the text colour of Form2's RtfBox (Form16View 1). Loading places
''' the window next to the owning form, keeps the target's current colour in MerkColor, applies the
''' theme, sets the shared Form16OK and InWork flags and calls GetMarkColor to mark the palette cell
''' that holds the current colour. Moving the mouse previews colours on the target, and a left click
''' commits the colour, sets SetColor and closes. Closing without SetColor puts MerkColor back, and
''' IsStart keeps CheckRgb's handler inactive until loading has finished.
''' </summary>
Public Class Form16
    ''' <summary>
    ''' True once a colour or the default has been committed; FormClosing reads it to decide whether
    ''' to undo the preview and whether to save the bar setting.
    ''' </summary>
    Dim SetColor As Boolean
    ''' <summary>
    ''' Target colour captured at load; FormClosing restores it when nothing was committed.
    ''' </summary>
    Dim MerkColor As Color
    ''' <summary>
    ''' Set only at the end of load, so assigning CheckRgb.Checked during load does not run
    ''' CheckRgb_CheckedChanged, which would hide the panel and close the window.
    ''' </summary>
    Dim IsStart As Boolean
    ''' <summary>
    ''' Last preview colour in view 0, so mouse moves inside the same palette cell do not reassign
    ''' PanelColor every time.
    ''' </summary>
    Dim HColorMerk As Color
    Dim NoMovePicColor As Boolean 'true wenn es Probleme auf häufige aufrufe gibt

    Private Sub Form16_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'Positionierung
        Select Case Form16View
            Case 0
                ' PointToScreen(0,0).X minus Location.X is the width of this window's left frame,
                ' and subtracting half the width centres the window on Form16ColorLeft. For
                ' example, with Form1.Left 100, a frame of 8, Form16ColorLeft 200 and Width 300,
                ' Left is 100+8+200-150 = 158.
                Left = Form1.Left + (PointToScreen(New Point(0, 0)).X - Location.X) + Form16ColorLeft - CInt(Width / 2)
                ' Puts the window's bottom edge level with the bottom of PanelColor, with the
                ' caption offset added in the same way.
                Top = Form1.Top + PointToScreen(New Point(0, 0)).Y - Location.Y + Form1.PanelColor.Top + Form1.PanelColor.Height - Height
                ' Clamps the window inside Form1 horizontally. The left clamp runs second, so a
                ' window wider than Form1 is aligned with Form1's left edge.
                If Left + Width > Form1.Left + Form1.Width Then Left = Form1.Left + Form1.Width - Width
                If Left < Form1.Left Then Left = Form1.Left
                MerkColor = Form1.PanelColor.BackColor

                CheckRgb.Checked = ASet.f7_RgbBar
            Case 1
                ' View 1 puts the window in the bottom-right corner of Form2.
                Left = Form2.Left + Form2.Width - Width
                Top = Form2.Top + Form2.Height - Height
                If Form2.RtfBox.SelectionLength > 0 Then
                    MerkColor = Form2.RtfBox.SelectionColor
                Else
                    MerkColor = Form2.RtfBox.SelectionColor
                End If
                But_Def.Visible = False
                ' Without the default button, the client area is cut to end 4 px above
                ' LabCopyright.
                Me.ClientSize = New Size(ClientSize.Width, LabCopyright.Top - 4)
        End Select

        BackColor = ASet.f7_Color0
        LabCopyright.BackColor = ASet.f7_Color0
        LabCopyright.ForeColor = Color.Silver

        CheckRgb.BackColor = ASet.f7_Color0
        CheckRgb.ForeColor = ASet.f7_Color1

        If ASet.f1_DarkMode Then
            But_Def.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Def.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_Def.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
        End If

        ' Stays False unless a click or the default button commits a colour.
        Form16OK = False
        InWork = True

        ' Must follow the Select Case, because view 1 of GetMarkColor compares against MerkColor.
        GetMarkColor()

        IsStart = True

    End Sub

    Private Sub Form16_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        InWork = False

        ' In bar mode the bar setting is saved on every close that applies no colour, including a cancel.
        If Form16View = 0 AndAlso SetColor = False Then ASet.f7_RgbBar = CheckRgb.Checked

        ' Undoes any live preview from PicColor_MouseMove when the window closes by Escape,
        ' But_ESC or the CheckRgb toggle.
        If SetColor = False Then
            Select Case Form16View
                Case 0
                    Form1.PanelColor.BackColor = MerkColor
                Case 1
                    Form2.RtfBox.SelectionColor = MerkColor
            End Select
        End If
    End Sub

    Private Sub Form16_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Close()
        End If
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Close()
    End Sub

    Private Sub But_Def_Click(sender As Object, e As EventArgs) Handles But_Def.Click
        ' Stores the default colour 58,136,255 in ASet.f16_Color in the string form produced by
        ' ColorToString and turns the bar back on. Setting SetColor skips the restore in
        ' FormClosing.
        ASet.f16_Color = ColorToString(Color.FromArgb(58, 136, 255))
        ASet.f7_RgbBar = True
        Form16OK = True
        SetColor = True
        Close()
    End Sub

    Private Sub CheckRgb_CheckedChanged(sender As Object, e As EventArgs) Handles CheckRgb.CheckedChanged
        ' Runs only after load. Any user toggle shows or hides PanelColor and closes at once, and
        ' because SetColor is still False, FormClosing saves the new state and restores MerkColor.
        If IsStart Then
            If CheckRgb.Checked Then
                Form1.PanelColor.Visible = True
            Else
                Form1.PanelColor.Visible = False
            End If
            Close()
        End If
    End Sub

    Private Sub PicColor_MouseDown(sender As Object, e As MouseEventArgs) Handles PicColor.MouseDown
        ' With Resume Next, an error while sampling or applying is skipped and the remaining
        ' statements still run, including Close.
        On Error Resume Next
        If e.Button = MouseButtons.Left Then

            Dim MousPos As New Point
            MousPos.X = e.X
            MousPos.Y = e.Y
            ' The picked colour is the pixel of the palette image under the cursor.
            Dim SetColorMain As Color = GetColorFromBitmap(PicColor, MousPos)
            Select Case Form16View
                Case 0
                    Form1.PanelColor.BackColor = SetColorMain
                    ' The colour is kept twice: as Color.ToString text in f1_PortabePanel and as
                    ' ColorToString text in f16_Color, which GetMarkColor parses on the next open.
                    ASet.f1_PortabePanel = SetColorMain.ToString
                    ASet.f16_Color = ColorToString(SetColorMain)
                Case 1
                    Form2.RtfBox.SelectionColor = SetColorMain
            End Select
            Form16OK = True
            SetColor = True
            Close()
        End If
        On Error GoTo 0
    End Sub

    Private Sub PicColor_MouseMove(sender As Object, e As MouseEventArgs) Handles PicColor.MouseMove
        On Error Resume Next
        If NoMovePicColor = False Then
            Dim MousPos As New Point
            MousPos.X = e.X
            MousPos.Y = e.Y
            Dim SetColorMain As Color = GetColorFromBitmap(PicColor, MousPos)
            Select Case Form16View
                Case 0
                    If HColorMerk <> SetColorMain Then
                        HColorMerk = SetColorMain
                        Form1.PanelColor.BackColor = SetColorMain
                    End If
                Case 1
                    ' Unlike view 0, view 1 assigns the selection colour on every move, with no
                    ' check against the previous value.
                    Form2.RtfBox.SelectionColor = SetColorMain
            End Select
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' Finds the first palette cell whose sampled colour equals the current colour and draws a
    ''' 14×14 marker bitmap over it. The palette is an 8-row by 18-column grid of 14-px cells.
    ''' </summary>
    Private Sub GetMarkColor()
        On Error Resume Next
        Select Case Form16View
            Case 0
                ' f16_Color is expected as "R;G;B", and spaces are allowed. For example, "58; 136;
                ' 255" becomes "58;136;255", which splits into three parts, so UBound is 2.
                If ASet.f16_Color <> "" And ASet.f16_Color.Contains(";") Then
                    Dim SetColor As Color
                    Dim HString As String = ASet.f16_Color.Replace(" ", "")
                    Dim FgColor() As String = Split(HString, ";")
                    Dim MainImage As Image = My.Resources.all_color
                    Dim SelBitMap As Bitmap, FindC As Boolean
                    If UBound(FgColor) = 2 Then
                        ' The strings are converted to integers implicitly. Non-numeric or
                        ' out-of-range parts raise an error, which Resume Next passes over and the
                        ' Err check below catches.
                        SetColor = Color.FromArgb(FgColor(0), FgColor(1), FgColor(2))
                        Dim CI16R As Integer = SetColor.R
                        Dim CI16G As Integer = SetColor.G
                        Dim CI16B As Integer = SetColor.B
                        ' A light colour, with all three channels above 127, gets the
                        ' all_color_14d marker and any other colour gets all_color_14w. For
                        ' 58,136,255, R is 58, so 14w is used.
                        If (CI16R > 127 And CI16G > 127 And CI16B > 127) Then
                            SelBitMap = My.Resources.all_color_14d
                        Else
                            SelBitMap = My.Resources.all_color_14w
                        End If

                        Dim CodeNumberImgXY As New Point
                        Dim ColumnsPosRow As Integer 'Pos Spalte pro Zeile
                        Dim MaxColumns As Integer = 18 '18 sind normal
                        Dim Rows As Integer = 8
                        Dim CountRows As Integer
                        Dim Reset As Boolean
                        Dim h, w As Integer
                        For h = 1 To Rows 'Rows
                            ColumnsPosRow = 0
                            CountRows += 1
                            For w = 1 To MaxColumns 'Spalten
                                ColumnsPosRow += 1
                                ' Each cell is sampled 1 px inside its top-left corner. For column
                                ' 3 in row 2, X = (3-1)*14+1 = 29 and Y = (2-1)*14+1 = 15.
                                CodeNumberImgXY.X = (ColumnsPosRow - 1) * 14 + 1
                                CodeNumberImgXY.Y = (CountRows - 1) * 14 + 1
                                Dim HKoor As Color = GetColorFromBitmap(PicColor, CodeNumberImgXY)
                                If Reset = False Then
                                    If HKoor.Equals(SetColor) Then
                                        Using gr As Graphics = Graphics.FromImage(MainImage)
                                            ' Subtracting 1 returns to the cell origin, so the
                                            ' marker covers exactly that cell.
                                            gr.DrawImage(SelBitMap, New Rectangle(CodeNumberImgXY.X - 1, CodeNumberImgXY.Y - 1, 14, 14))
                                        End Using
                                        PicColor.Image = MainImage
                                        Reset = True
                                        FindC = True
                                    End If
                                End If
                                ' Both loops stop at the first matching cell.
                                If Reset Then Exit For
                            Next
                            If Reset Then Exit For
                            If w = MaxColumns And h = Rows Then Exit For
                        Next
                        ' When there is no match, a 14w marker is drawn on the last cell, at
                        ' (17*14, 7*14) = (238, 98).
                        If FindC = False Then
                            SelBitMap = My.Resources.all_color_14w
                            Using gr As Graphics = Graphics.FromImage(MainImage)
                                gr.DrawImage(SelBitMap, New Rectangle((MaxColumns - 1) * 14, (Rows - 1) * 14, 14, 14))
                            End Using
                            PicColor.Image = MainImage
                        End If
                    End If
                    ' On any error or a missing match, view 0 ends with the unmarked palette,
                    ' which replaces the last-cell marker drawn just above.
                    If Err.Number > 0 Or FindC = False Then
                        PicColor.Image = My.Resources.all_color
                    End If
                End If
            Case 1
                ' This is the selection colour captured at load, or the insertion colour when
                ' nothing was selected.
                Dim SetColor As Color = MerkColor

                Dim CodeNumberImgXY As New Point
                Dim ColumnsPosRow As Integer 'Pos Spalte pro Zeile
                Dim MaxColumns As Integer = 18 '18 sind normal
                Dim Rows As Integer = 8
                Dim MainImage As Image = My.Resources.all_color
                Dim CountRows As Integer
                Dim Reset, FindC As Boolean
                Dim h, w As Integer
                For h = 1 To Rows 'Rows
                    ColumnsPosRow = 0
                    CountRows += 1
                    For w = 1 To MaxColumns 'Spalten
                        ColumnsPosRow += 1
                        CodeNumberImgXY.X = (ColumnsPosRow - 1) * 14 + 1
                        CodeNumberImgXY.Y = (CountRows - 1) * 14 + 1
                        Dim HKoor As Color = GetColorFromBitmap(PicColor, CodeNumberImgXY)
                        If Reset = False Then
                            If HKoor.Equals(SetColor) Then
                                Dim TextColor16 As String
                                TextColor16 = SetColor.ToString.Replace("Color [A=255, ", "").Replace("]", "")
                                Dim SelBitMap As Bitmap
                                Dim CI16R As Integer = SetColor.R
                                Dim CI16G As Integer = SetColor.G
                                Dim CI16B As Integer = SetColor.B
                                If (CI16R > 127 And CI16G > 127 And CI16B > 127) Then
                                    SelBitMap = My.Resources.all_color_14d
                                Else
                                    SelBitMap = My.Resources.all_color_14w
                                End If
                                Using gr As Graphics = Graphics.FromImage(MainImage)
                                    gr.DrawImage(SelBitMap, New Rectangle(CodeNumberImgXY.X - 1, CodeNumberImgXY.Y - 1, 14, 14))
                                End Using
                                PicColor.Image = MainImage
                                Reset = True
                                FindC = True
                            End If
                        End If
                        If Reset Then Exit For
                    Next
                    If Reset Then Exit For
                    If w = MaxColumns And h = Rows Then Exit For
                Next
                ' In view 1, the last-cell marker for "no match" stays unless an error occurred,
                ' because only Err is checked below.
                If FindC = False Then
                    Dim SelBitMap As Bitmap = My.Resources.all_color_14w
                    Using gr As Graphics = Graphics.FromImage(MainImage)
                        gr.DrawImage(SelBitMap, New Rectangle((MaxColumns - 1) * 14, (Rows - 1) * 14, 14, 14))
                    End Using
                    PicColor.Image = MainImage
                End If
                ' Any error during the scan or drawing falls back to the unmarked palette.
                If Err.Number > 0 Then
                    PicColor.Image = My.Resources.all_color
                End If

        End Select
        On Error GoTo 0
    End Sub

End Class
