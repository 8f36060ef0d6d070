''' <summary>
''' Shows a small themed dialog that edits the text passed in through Grund.ANT93Bez and returns the
''' result through the same field when it closes. Load fills the box and sets Grund.InWork;
''' FormClosing writes the result and clears the flag.
''' </summary>
Public Class Form93

    ''' <summary>
    ''' Only the OK button sets this; FormClosing reads it to pick the result.
    ''' </summary>
    Private IsOK As Boolean

    Private Sub Form93_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grund.InWork = True
        IsOK = False
        TextName.Text = Grund.ANT93Bez

        BackColor = Grund.ASet.f7_Color0
        Panel1.BackColor = Grund.ASet.f7_Color3
        Bez01.ForeColor = Grund.ASet.f7_Color1
        TextName.BackColor = Grund.ASet.f7_Color3
        TextName.ForeColor = Grund.ASet.f7_Color2
        If Grund.ASet.f1_DarkMode Then
            ' Both buttons get the same dark colours; otherwise they keep their existing ones.
            For Each b As Button In New Button() {But_OK, But_ESC}
                b.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
                b.BackColor = Color.FromArgb(70, 70, 70)
                b.ForeColor = Color.White
            Next
        End If
    End Sub

    Private Sub Form93_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes like the ESC button, with IsOK still False.
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub Form93_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every way out but OK leaves ANT93Bez empty, so the caller makes no key.
        If IsOK Then Grund.ANT93Bez = TextName.Text Else Grund.ANT93Bez = ""
        Grund.InWork = False
    End Sub

    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        IsOK = True
        Close()
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Close()
    End Sub

End Class
