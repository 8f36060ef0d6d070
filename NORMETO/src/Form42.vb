''' <summary>
''' Shows a dialog that stores output format choices in the shared Grund.ASet settings.
''' Grund.Form42OK tells the caller whether a format button was pressed. Load clears that flag,
''' applies colors, frames the current f4_VcfArt button and loads the version and photo settings.
''' Every close, including Escape and But_ESC, writes the version and photo settings back, but only
''' the two format buttons change f4_VcfArt.
''' </summary>
Public Class Form42
    Private Sub Form42_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Grund.Form42OK = False
        Set_Color()
        ' Lab_Set sits 2 pixels outside the chosen button on each side, so it shows as a frame;
        ' any value other than 1 or 2 frames and focuses no button.
        Select Case Grund.ASet.f4_VcfArt
            Case 1
                Lab_Set.Top = But_Ansi.Top - 2
                Lab_Set.Left = But_Ansi.Left - 2
                Lab_Set.Width = But_Ansi.Width + 4
                Lab_Set.Height = But_Ansi.Height + 4
                But_Ansi.Focus()
            Case 2
                Lab_Set.Top = But_Utf8.Top - 2
                Lab_Set.Left = But_Utf8.Left - 2
                Lab_Set.Width = But_Utf8.Width + 4
                Lab_Set.Height = But_Utf8.Height + 4
                But_Utf8.Focus()
        End Select
        ' Code 30 maps to index 1 and 40 to index 2; any other code, such as 21, selects index 0,
        ' which closing saves as 21.
        Select Case Grund.ASet.f4_VcfVer
            Case 30
                ComboBox1.SelectedIndex = 1
            Case 40
                ComboBox1.SelectedIndex = 2
            Case Else
                ComboBox1.SelectedIndex = 0
        End Select
        CheckFoto.Checked = Grund.ASet.f4_VcfFoto
    End Sub

    Private Sub Form42_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Form42_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' With no index selected (-1), f4_VcfVer keeps its previous value.
        Select Case ComboBox1.SelectedIndex
            Case 0
                Grund.ASet.f4_VcfVer = 21
            Case 1
                Grund.ASet.f4_VcfVer = 30
            Case 2
                Grund.ASet.f4_VcfVer = 40
        End Select
        Grund.ASet.f4_VcfFoto = CheckFoto.Checked
    End Sub

    Private Sub Set_Color()
        Me.BackColor = Grund.ASet.f7_Color0
        Label1.BackColor = Grund.ASet.f7_Color0
        Label1.ForeColor = Grund.ASet.f7_Color1
        Label2.BackColor = Grund.ASet.f7_Color0
        Label2.ForeColor = Grund.ASet.f7_Color1
        Label3.BackColor = Grund.ASet.f7_Color0
        Label4.BackColor = Grund.ASet.f7_Color0
        Label4.ForeColor = Grund.ASet.f7_Color1
        CheckFoto.BackColor = Grund.ASet.f7_Color0
        CheckFoto.ForeColor = Grund.ASet.f7_Color1
        But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
        But_ESC.BackColor = Color.FromArgb(70, 70, 70)
        But_ESC.ForeColor = Color.White
    End Sub

    Private Sub But_Ansi_Click(sender As Object, e As EventArgs) Handles But_Ansi.Click
        Grund.ASet.f4_VcfArt = 1
        Grund.Form42OK = True
        Me.Close()
    End Sub

    Private Sub But_Utf8_Click(sender As Object, e As EventArgs) Handles But_Utf8.Click
        Grund.ASet.f4_VcfArt = 2
        Grund.Form42OK = True
        Me.Close()
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Me.Close()
    End Sub

    Private Sub ComboBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBox1.KeyPress
        ' Marking each key press handled discards characters typed into the combo box.
        e.Handled = True
    End Sub
End Class
