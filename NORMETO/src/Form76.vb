Public Class Form76

#Region "Tab ohne Maus zulassen"

    Private Sub Form76_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        ' Escape closes without a restore, the same as Abbrechen.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub Form76_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        InWork = False
    End Sub

#End Region

#Region "Tab Form Load"

    Private Sub Form76_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' InWork stays set for the dialog's lifetime. Form76OK becomes true only through OK.
        InWork = True
        Form76OK = False

        ' Form76File holds the backup's name and, on a second line, its date.
        LabFile.Text = Form76File

        If ASet.f1_DarkMode Then
            Me.BackColor = ASet.f7_Color0
            LabFile.ForeColor = ASet.f7_Color1
            LabInfo.ForeColor = ASet.f7_Color1
            ChkSET.ForeColor = ASet.f7_Color1
            ChkCal.ForeColor = ASet.f7_Color1
            ChkKey.ForeColor = ASet.f7_Color1

            But_OK.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
            But_ESC.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)

            But_OK.BackColor = Color.FromArgb(70, 70, 70)
            But_ESC.BackColor = Color.FromArgb(70, 70, 70)

            But_OK.ForeColor = Color.White
            But_ESC.ForeColor = Color.White
        End If
    End Sub

#End Region

#Region "OKCLICK"

    Private Sub But_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_OK.Click
        ' The database is always restored; these choose what comes with it.
        Form76SET = ChkSET.Checked
        Form76Cal = ChkCal.Checked
        Form76Key = ChkKey.Checked
        Form76OK = True
        Me.Close()
    End Sub

    Private Sub But_ESC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_ESC.Click
        Me.Close()
    End Sub

#End Region

End Class
