''' <summary>
''' Shows a dialog that asks for a password twice and returns it through shared fields on Grund, not
''' through a return value. Load clears the results, applies the theme colours and reads ANT61A to
''' pick a stricter rule. Each text change re-runs But_OK_AN, so OK is enabled only when both boxes
''' match. OK stores the text through Grund.StringToSecure and sets Form61PassOK and ANT61. Escape
''' or Cancel close the form with the results left cleared. InWork stays true while the form is
''' open.
''' </summary>
Public Class Form61

    Private Sub Form61_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Grund.InWork = True

        ' The results are reset first, so closing by Escape, Cancel or the window's close box
        ' leaves Form61Pass Nothing and Form61PassOK False. Only But_OK_Click sets them.
        Grund.Form61Pass = Nothing
        Grund.Form61PassOK = False

        BackColor = Grund.ASet.f7_Color0

        LabBottom.BackColor = Grund.ASet.f7_Color3
        LabCopyright.BackColor = Grund.ASet.f7_Color3

        Bez01.BackColor = Grund.ASet.f7_Color0
        Bez01.ForeColor = Grund.ASet.f7_Color1
        Bez02.BackColor = Grund.ASet.f7_Color0
        Bez02.ForeColor = Grund.ASet.f7_Color1

        Lab_PassSend.BackColor = Grund.ASet.f7_Color0
        Lab_PassSend.ForeColor = Grund.ASet.f7_Color1

        If Grund.ASet.f1_DarkMode = True Then
            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_View.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_Gen.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)
            But_View.BackColor = Color.FromArgb(70, 70, 70)
            But_Gen.BackColor = Color.FromArgb(70, 70, 70)
            But_OK.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
            But_View.ForeColor = Color.White
            But_Gen.ForeColor = Color.White

            TextBox1.BackColor = Grund.ASet.f7_Color3
            TextBox1.ForeColor = Grund.ASet.f7_Color2
            TextBox2.BackColor = Grund.ASet.f7_Color3
            TextBox2.ForeColor = Grund.ASet.f7_Color2

        End If

        ' ANT61A raises the minimum length in But_OK_AN from 1 to 8 characters. It is cleared
        ' again on OK and in FormClosing.
        If Grund.ANT61A = True Then
            Me.Text = "Sicher mit AES256 versenden ... "
            Lab_PassSend.Visible = True
        End If

        Me.ToolTipN.Active = Grund.ASet.f7_chkQuickInfo
        ' ANT61 is set only in But_OK_Click, so after the form closes it is True only if the user
        ' confirmed.
        Grund.ANT61 = False

        ' TextChanged has not fired yet, so this call starts the form with OK disabled while both
        ' boxes are empty.
        But_OK_AN()
    End Sub

    Private Sub Form61_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub Form61_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Grund.InWork = False
        Grund.ANT61A = False
    End Sub

    Private Sub But_OK_Click(sender As Object, e As EventArgs) Handles But_OK.Click
        ' Only the first box is read, because OK is enabled only while both boxes hold the same
        ' text.
        Grund.Form61Pass = Grund.StringToSecure(Me.TextBox1.Text)
        Grund.Form61PassOK = True
        Grund.ANT61 = True
        Grund.ANT61A = False
        Me.Close()
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Grund.Form61Pass = Nothing
        Me.Close()
    End Sub

    Private Sub But_OK_AN()

        If Grund.ANT61A = False Then
            ' For example, "abc" in both boxes enables OK here.
            If Me.TextBox1.Text = Me.TextBox2.Text And Me.TextBox1.Text.Length > 0 Then
                But_OK.Enabled = True
            Else
                But_OK.Enabled = False
            End If

        ElseIf Grund.ANT61A = True Then
            ' For example, seven matching characters keep OK disabled, and eight enable it.
            If Me.TextBox1.Text = Me.TextBox2.Text And Me.TextBox1.Text.Length > 7 Then
                But_OK.Enabled = True
            Else
                But_OK.Enabled = False
            End If
        End If

    End Sub

    Private Sub But_View_Click(sender As Object, e As EventArgs) Handles But_View.Click
        ' Char.MinValue means no masking. The button toggles masking on both boxes together and
        ' swaps the icon.
        If TextBox1.PasswordChar = Char.MinValue Then
            TextBox1.PasswordChar = "*"c
            TextBox2.PasswordChar = "*"c
            But_View.BackgroundImage = My.Resources.auge1
        Else
            TextBox1.PasswordChar = Char.MinValue
            TextBox2.PasswordChar = Char.MinValue
            But_View.BackgroundImage = My.Resources.auge2
        End If

        TextBox1.Focus()
    End Sub

    Private Sub But_Gen_Click(sender As Object, e As EventArgs) Handles But_Gen.Click
        ' Form31 is shown modally and its default instance is then discarded, so the next click
        ' gets a fresh form. Its result arrives in Grund.Form31OK and Grund.Form31Pass.
        My.Forms.Form31.ShowDialog()
        My.Forms.Form31 = Nothing

        If Grund.Form31OK = True Then

            Dim erg As Integer = Grund.OK
            ' erg starts as Grund.OK, so an empty first box is filled without a question. Only
            ' existing text triggers the overwrite prompt.
            If Me.TextBox1.Text <> "" Then erg = Grund.MSG_SHOW(Me, 2, 2, 3, "Möchten Sie das aktuelle Passwort überschreiben?", "")
            If erg = Grund.OK Then
                ' Each assignment raises TextChanged. After the second one the boxes match, and
                ' But_OK_AN can enable OK.
                Me.TextBox1.Text = Grund.Form31Pass
                Me.TextBox2.Text = Grund.Form31Pass
                TextBox1.Focus()
            End If

            ' Masking is removed whenever a password was generated, even if the overwrite was
            ' declined.
            TextBox1.PasswordChar = Char.MinValue
            TextBox2.PasswordChar = Char.MinValue

        End If

    End Sub

    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        ' Enter (code 13) is marked handled so the box ignores it, and focus moves to the
        ' confirmation box.
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            If TextBox2.CanFocus Then TextBox2.Focus()
        End If
    End Sub

    Private Sub TextBox1_TextChanged(sender As Object, e As EventArgs) Handles TextBox1.TextChanged
        But_OK_AN()
    End Sub

    Private Sub TextBox2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
            ' CanFocus is False while OK is disabled, so Enter submits only input that But_OK_AN
            ' has accepted.
            If But_OK.CanFocus Then But_OK_Click(But_OK, e)
        End If
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox2.TextChanged
        But_OK_AN()
    End Sub

    Private Sub TextBox1_LostFocus(sender As Object, e As EventArgs) Handles TextBox1.LostFocus
        Me.TextBox1.BackColor = Grund.ASet.f7_Color3
        Me.TextBox1.ForeColor = Grund.ASet.f7_Color2
    End Sub

    Private Sub TextBox1_GotFocus(sender As Object, e As EventArgs) Handles TextBox1.GotFocus
        ' While a box has focus it is drawn black on WhiteSmoke. On losing focus it returns to the
        ' theme colours.
        Me.TextBox1.ForeColor = Color.Black
        Me.TextBox1.BackColor = Color.WhiteSmoke
    End Sub

    Private Sub TextBox2_LostFocus(sender As Object, e As EventArgs) Handles TextBox2.LostFocus
        Me.TextBox2.BackColor = Grund.ASet.f7_Color3
        Me.TextBox2.ForeColor = Grund.ASet.f7_Color2
    End Sub

    Private Sub TextBox2_GotFocus(sender As Object, e As EventArgs) Handles TextBox2.GotFocus
        Me.TextBox2.ForeColor = Color.Black
        Me.TextBox2.BackColor = Color.WhiteSmoke
    End Sub

End Class
