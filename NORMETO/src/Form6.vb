' Shows a start-up window that copies Form1's saved position, size, window state and dark-mode
' setting, centres its panel and draws a thin border. Each change to LabForm6's text reads the
' shared Grund.Form6ID and Grund.DataSumme. With the start animation on, it steps the icon through
' four larger images and pauses briefly at each step. Grund.Form6ON and Form6ID are set and
' cleared here as shared state. Clicking the label, the form or the icon makes Form1 opaque again
' and closes the window.
Imports System.Drawing.Drawing2D
Public Class Form6

    '------------------------------------------------------- FORM ON -------------------------------------------------------

    Private Sub Form6_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Marks the window as open in shared state; FormClosing clears this flag and resets
        ' Form6ID to 0.
        Grund.Form6ON = True
        Left = Grund.ASet.f1_Left
        Top = Grund.ASet.f1_Top
        Width = Grund.ASet.f1_Width
        Height = Grund.ASet.f1_Height
        WindowState = Grund.ASet.f1_WindowState

        ' Centres the panel on the form's outer Width and Height rather than ClientSize; the
        ' divisions give Doubles, which are converted back to whole pixels on assignment.
        Panel1.Left = (Me.Width / 2) - (Panel1.Width / 2)
        Panel1.Top = (Me.Height / 2) - (Panel1.Height / 2)

        If Grund.ASet.f1_DarkMode = True Then

            BackColor = System.Drawing.Color.FromArgb(50, 50, 50)
            LabStart.BackColor = BackColor
            LabStart.ForeColor = Color.DarkOrange
            LabForm6.BackColor = Drawing.Color.FromArgb(77, 77, 77)
            LabForm6.ForeColor = Color.Gainsboro

        End If

        ' With the animation on, the icon starts at the smallest image (032) and grows through the
        ' TextChanged steps; otherwise the largest image (180) is shown from the start. Portable
        ' data selects the adrlp images.
        If Grund.ASet.f7_StartAni = True Then

            If Grund.DataPortable = True Then
                IconBox.Image = My.Resources.adrlp_032
            Else
                IconBox.Image = My.Resources.normeto_032
            End If

        Else

            If Grund.DataPortable = True Then
                IconBox.Image = My.Resources.adrlp_180
            Else
                IconBox.Image = My.Resources.normeto_180
            End If

        End If

        ' The border is drawn once, from Load, at the client size that exists at this point.
        Form6_Border()


        ' Forces the window to show and paint now instead of after Load returns.
        Visible = True
        LabStart.Refresh()
        Me.Refresh()
        Threading.Thread.Sleep(50)

    End Sub

    Private Sub Form6_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Grund.Form6ID = 0
        Grund.Form6ON = False
    End Sub

    '---------------------------------------------------- Rand zeichnen ----------------------------------------------------
    Private Sub Form6_Border()
        ' Any error while building the border is ignored, and GoTo 0 restores normal error
        ' handling at the end.
        On Error Resume Next

        'Adding Customized Border
        Dim _borderPen1 As Pen = New Pen(Color.Blue, 2)

        If Grund.ASet.f1_DarkMode = True Then
            _borderPen1.Color = Color.FromArgb(190, 190, 190)
        Else
            _borderPen1.Color = Color.FromArgb(120, 120, 120)
        End If

        Dim bmp As Bitmap = New Bitmap(ClientSize.Width, ClientSize.Height)
        Using gr As Graphics = Graphics.FromImage(bmp)
            gr.Clear(Color.Transparent)
            gr.InterpolationMode = InterpolationMode.HighQualityBicubic
            ' The rectangle starts at 1,1 and is 2 pixels smaller than the client area, so the
            ' 2-pixel pen stays inside the bitmap.
            gr.DrawRectangle(_borderPen1, 1, 1, ClientSize.Width - 2, ClientSize.Height - 2)
        End Using
        Me.BackgroundImage = bmp
        bmp = Nothing
        _borderPen1.Dispose()

        On Error GoTo 0
    End Sub


    '------------------------------------------------ Bild Dynamik generieren ------------------------------------------------

    Private Sub LabForm6_TextChanged(sender As Object, e As EventArgs) Handles LabForm6.TextChanged

        Dim SpeedMS As Integer
        Dim XXX As Integer

        LabForm6.Refresh()

        ' When the ID is 0, no animation runs; Form1's start label and picture panels are hidden
        ' instead.
        If Grund.Form6ID = 0 Then

            Form1.PanelStartLab.Visible = False
            Form1.PanelStartPic.Visible = False
            Threading.Thread.Sleep(30)

        Else

            ' The pause per step gets shorter as DataSumme grows. For example, 150 gives 14 ms,
            ' 350 gives 6 ms and 800 gives 4 ms. Negative values also fall through to 4 ms.
            XXX = Grund.DataSumme
            If XXX >= 0 AndAlso XXX <= 200 Then
                SpeedMS = 14
            ElseIf XXX >= 201 AndAlso XXX <= 500 Then
                SpeedMS = 6
            Else
                SpeedMS = 4
            End If

            ' Without the animation, the icon is only repainted after the pause.
            If Grund.ASet.f7_StartAni = False Then

                Threading.Thread.Sleep(SpeedMS)
                IconBox.Refresh()


            Else

                ' IDs 1 to 4 select the 064, 096, 128 and 180 images in turn; any other ID leaves
                ' the icon unchanged.
                Select Case Grund.Form6ID

                    Case 1

                        If Grund.DataPortable = True Then
                            IconBox.Image = My.Resources.adrlp_064
                        Else
                            IconBox.Image = My.Resources.normeto_064
                        End If

                        IconBox.Refresh()
                        Threading.Thread.Sleep(SpeedMS)

                    Case 2

                        If Grund.DataPortable = True Then
                            IconBox.Image = My.Resources.adrlp_096
                        Else
                            IconBox.Image = My.Resources.normeto_096
                        End If

                        IconBox.Refresh()
                        Threading.Thread.Sleep(SpeedMS)

                    Case 3

                        If Grund.DataPortable = True Then
                            IconBox.Image = My.Resources.adrlp_128
                        Else
                            IconBox.Image = My.Resources.normeto_128
                        End If

                        IconBox.Refresh()
                        Threading.Thread.Sleep(SpeedMS)

                    Case 4

                        If Grund.DataPortable = True Then
                            IconBox.Image = My.Resources.adrlp_180
                        Else
                            IconBox.Image = My.Resources.normeto_180
                        End If

                        IconBox.Refresh()
                        Threading.Thread.Sleep(SpeedMS)

                End Select

            End If

        End If


    End Sub


    '------------------------------------------------ Donate-Werte Anzeigen ------------------------------------------------
    Private Sub LabDonate_TextChanged(sender As Object, e As EventArgs) Handles LabDonate.TextChanged
        ' The donate label appears as soon as its text is set and repaints at once.
        LabDonate.Visible = True
        LabDonate.Refresh()
    End Sub

    '------------------------------------------------ Click für alle Objekte ------------------------------------------------
    Private Sub LabForm6_Click(sender As Object, e As EventArgs) Handles LabForm6.Click
        ' Form.Opacity is clamped to 1, so 100 means fully opaque. Close then runs FormClosing,
        ' which resets the shared flags.
        Form1.Opacity = 100
        Threading.Thread.Sleep(10)
        Me.Close()
    End Sub
    Private Sub Form6_Click(sender As Object, e As EventArgs) Handles Me.Click
        Form1.Opacity = 100
        Threading.Thread.Sleep(10)
        Me.Close()
    End Sub
    Private Sub IconBox_Click(sender As Object, e As EventArgs) Handles IconBox.Click
        Form1.Opacity = 100
        Threading.Thread.Sleep(10)
        Me.Close()
    End Sub
End Class
