' A dialog that previews brightness and contrast changes on the image shown in Form28's FotoBox.
' On load it keeps the current image as MerkImage, which is the unchanged source for every
' preview. Each scroll of the two scrollbars calls ChangeParam, which has SetFoto_Gamma build a
' new bitmap from MerkImage and puts it into FotoBox. Confirming by OK or Enter sets
' Grund.Form29OK to True and keeps the preview, while cancelling by ESC or Escape puts MerkImage
' back.
Imports System.Drawing.Imaging

Public Class Form29
    Private IsStart As Boolean
    Private MerkImage As Image
    ' ----------------------------------------------------------------------------------------
    Private Sub Form29_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Places the dialog so its bottom-right corner lines up with Form28's bottom-right corner.
        Me.Left = NORMETO.Form28.Left + NORMETO.Form28.Width - Me.Width
        Me.Top = NORMETO.Form28.Top + NORMETO.Form28.Height - Me.Height
        Me.BackColor = Grund.ASet.f7_Color0
        If Grund.ASet.f1_DarkMode = True Then
            Me.Label1.ForeColor = Color.White
            Me.Label2.ForeColor = Color.White
            Me.Lab1.ForeColor = Color.White
            Me.Lab2.ForeColor = Color.White
            Me.ButOK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.ButESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.But_DEF.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            Me.ButOK.BackColor = Color.FromArgb(70, 70, 70)
            Me.ButESC.BackColor = Color.FromArgb(70, 70, 70)
            Me.But_DEF.BackColor = Color.FromArgb(70, 70, 70)
            Me.ButOK.ForeColor = Color.White
            Me.ButESC.ForeColor = Color.White
            Me.But_DEF.ForeColor = Color.White
        End If
        ' Starts as False, so closing by any path other than OK or Enter reports no confirmation.
        Grund.Form29OK = False
        ' Every preview is built from this stored image, so repeated scrolling never stacks one
        ' adjustment on another; cancel and default also restore it.
        MerkImage = NORMETO.Form28.FotoBox.Image
        ' ChangeParam enables the buttons only after this flag is set at the end of loading.
        IsStart = True
    End Sub
    ' ----------------------------------------------------------------------------------------
    Private Sub Form29_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter does the same as ButOK.
            Grund.Form29OK = True
            Me.Close()
        End If
        If e.KeyCode = Keys.Escape Then
            ' Escape does the same as ButESC and shows the stored original again.
            NORMETO.Form28.FotoBox.Image = MerkImage
            Me.Close()
        End If
    End Sub

#Region "Buttons"
    ' ----------------------------------------------------------------------------------------
    Private Sub ButOK_Click(sender As Object, e As EventArgs) Handles ButOK.Click
        Grund.Form29OK = True
        Me.Close()
    End Sub
    ' ----------------------------------------------------------------------------------------
    Private Sub ButESC_Click(sender As Object, e As EventArgs) Handles ButESC.Click
        NORMETO.Form28.FotoBox.Image = MerkImage
        Me.Close()
    End Sub
    ' ----------------------------------------------------------------------------------------
    Private Sub But_DEF_Click(sender As Object, e As EventArgs) Handles But_DEF.Click
        ' Setting Value in code does not raise the Scroll events, so ChangeParam does not run and
        ' the original is put back directly.
        Me.Lab1.Text = "0"
        Me.Lab2.Text = "0"
        Me.HScrollBar1.Value = 0
        Me.HScrollBar2.Value = 0
        NORMETO.Form28.FotoBox.Image = MerkImage
        ' ChangeParam enables this button again once a scrollbar moves away from zero.
        Me.But_DEF.Enabled = False
    End Sub
#End Region

#Region "Bild verändern"
    ' ----------------------------------------------------------------------------------------
    Private Function SetFoto_Gamma(ByVal InBitmap As Bitmap, ByVal Brightness As Single, ByVal Contrast As Single, ByVal Gamma As Single) As Bitmap
        On Error Resume Next
        ' Helligkeit und Kontrast negativ: von -1 bis +1, standardmäßig 0
        ' Doku: https://bytescout.com/blog/2018/06/10-changing-image-brightness-and-contrast-in-c.html
        ' mögliche Anpassungen im Label1 - Label2
        ' Range for the brightness: -1 (black), 0 (normal), 1 (white)
        ' Range for contrast: -1 (gray), 0 (normal), +1 (max contrast)
        ' Range for gamma: positiv; >1 darkens the image, <1 lightens the image
        ' ------------------------------------------------------------------------------------
        If Brightness > 1 Then Brightness = 1
        If Brightness < -1 Then Brightness = -1
        If Contrast > 1 Then Contrast = 1
        If Contrast < -1 Then Contrast = -1
        ' Replaces a gamma of exactly zero with a tiny positive value before it reaches SetGamma.
        If Gamma = 0 Then Gamma = Gamma + 0.000000000000001
        ' ------------------------------------------------------------------------------------
        Dim N1, N2 As Single
        ' The offset row adds Brightness + N1, which is 1.5 × Brightness, to each colour channel;
        ' for example, brightness 0.4 adds 0.6 on the 0 to 1 channel scale.
        N1 = Brightness / 2F : N2 = Contrast / 2F
        ' The diagonal scales red, green and blue by 1 + Contrast, giving 1.5 for contrast 0.5 and
        ' 0 for contrast -1. Alpha keeps factor 1, and the fifth row is the offset added after
        ' scaling.
        Dim _ColorMatrix As New ColorMatrix(New Single()() _
          {
            New Single() {1 + Contrast, 0, 0, 0, 0},
            New Single() {0, 1 + Contrast, 0, 0, 0},
            New Single() {0, 0, 1 + Contrast, 0, 0},
            New Single() {0, 0, 0, 1, 0},
            New Single() {Brightness + N1, Brightness + N1, Brightness + N1, 0, 1}
          })
        ' The result has no alpha channel.
        Dim _BitmapResult As New Bitmap(InBitmap.Width, InBitmap.Height, Drawing.Imaging.PixelFormat.Format24bppRgb)
        Using imageAttributes As New System.Drawing.Imaging.ImageAttributes()
            imageAttributes.SetColorMatrix(_ColorMatrix)
            imageAttributes.SetGamma(Gamma)
            'Values greater than one will darken the image and values less than one will lighten the image
            Using _Graphics As Graphics = Graphics.FromImage(_BitmapResult)
                ' Draws the whole source at its own size, applying the colour matrix and the
                ' gamma.
                _Graphics.DrawImage(InBitmap, New Rectangle(0, 0, InBitmap.Width, InBitmap.Height), 0, 0, InBitmap.Width, InBitmap.Height, GraphicsUnit.Pixel, imageAttributes)
            End Using
        End Using
        ' Under On Error Resume Next, any earlier failure leaves a non-zero error number, and the
        ' stored original is returned in its place.
        If Err.Number = 0 Then
            SetFoto_Gamma = _BitmapResult
        Else
            SetFoto_Gamma = MerkImage
        End If
        On Error GoTo 0
        ' ------------------------------------------------------------------------------------
    End Function
    ' ----------------------------------------------------------------------------------------
    Private Sub ChangeParam()
        ' Holds the previous preview so that it can be disposed once it has been replaced.
        Dim OldImage As Image = NORMETO.Form28.FotoBox.Image
        ' Scrollbar values are divided by 100 for brightness and contrast and by 1000 for gamma,
        ' so a value of 40 on HScrollBar1 becomes brightness 0.4.
        NORMETO.Form28.FotoBox.Image = SetFoto_Gamma(MerkImage, Me.HScrollBar1.Value / 100, Me.HScrollBar2.Value / 100, Me.HScrollBar3.Value / 1000)
        ' Skips disposal when the old image is the original, because every later preview still
        ' needs it, and also when it is the image now on display.
        If OldImage IsNot Nothing AndAlso OldImage IsNot MerkImage AndAlso OldImage IsNot NORMETO.Form28.FotoBox.Image Then OldImage.Dispose()
        Me.Lab1.Text = Me.HScrollBar1.Value.ToString
        Me.Lab2.Text = Me.HScrollBar2.Value.ToString
        If IsStart = True Then
            Me.ButOK.Enabled = True
            ' Default becomes available only when at least one slider is off zero.
            If Me.HScrollBar1.Value <> 0 Or Me.HScrollBar2.Value <> 0 Then Me.But_DEF.Enabled = True
        End If
    End Sub
#End Region

#Region "Scrollbars"
    ' ----------------------------------------------------------------------------------------
    Private Sub HScrollBar1_Scroll(sender As Object, e As ScrollEventArgs) Handles HScrollBar1.Scroll
        ' Each scroll step rebuilds the preview from the original.
        ChangeParam()
    End Sub
    ' ----------------------------------------------------------------------------------------
    Private Sub HScrollBar2_Scroll(sender As Object, e As ScrollEventArgs) Handles HScrollBar2.Scroll
        ChangeParam()
    End Sub
#End Region

End Class
