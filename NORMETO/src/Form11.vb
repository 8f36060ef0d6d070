Public Class Form11

    ' Form11Ant is read by Database_Greeting after the dialog closes: 1 first record, 2 import,
    ' 3 restore a backup, 4 database folder, 100 sample database, 0 nothing.

    Private Sub Form11_Load(sender As Object, e As EventArgs) Handles Me.Load
        Grund.InWork = True
        Grund.Form11Ant = 0

        LabFolder.Text = "Datenbank-Ordner: " & Grund.DataFolder
        ' In portable mode the database always lies beside the program.
        But_Folder.Enabled = Not Grund.DataPortable

        BackColor = Grund.ASet.f7_Color0
        Panel1.BackColor = Grund.ASet.f7_Color3
        LabInfo.ForeColor = Grund.ASet.f7_Color1
        LabFolder.ForeColor = Grund.ASet.f7_Color1
        If Grund.ASet.f1_DarkMode Then
            For Each b As Button In New Button() {But_New, But_Import, But_Restore, But_Folder, But_Sample, But_ESC}
                b.FlatAppearance.BorderColor = Color.FromArgb(120, 120, 120)
                b.BackColor = Color.FromArgb(70, 70, 70)
                b.ForeColor = Color.White
            Next
        End If
    End Sub

    Private Sub Form11_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Close()
    End Sub

    Private Sub Form11_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Grund.InWork = False
    End Sub

    Private Sub But_Choice_Click(sender As Object, e As EventArgs) Handles But_New.Click, But_Import.Click, But_Restore.Click, But_Folder.Click, But_Sample.Click
        ' Each button's Tag holds the answer for Database_Greeting.
        Grund.Form11Ant = CInt(CType(sender, Button).Tag)
        Close()
    End Sub

    Private Sub But_ESC_Click(sender As Object, e As EventArgs) Handles But_ESC.Click
        Close()
    End Sub

End Class
