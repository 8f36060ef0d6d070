' Lets the user pick the database folder. Load copies DataFolder into TextDaten, and each text
' change re-enables the OK and Default buttons. The browse button checks a chosen folder before
' putting it in TextDaten. OK stores the text in Form71Database and sets ANT71. InWork is True
' from load until the form closes. In the portable version the browse and Default buttons are
' hidden and OK saves nothing.
Imports System.IO

Public Class Form71


    Dim ButStart As Boolean

    Private Sub Form71_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InWork = True
        ' ANT71 stays False unless the form is left through OK.
        ANT71 = False

        ' ToolTipp ein/aus
        ToolTippN.Active = ASet.f7_chkQuickInfo

        '---- Datenbank-Ordner eintragen ----
        Read_Datafolder()

        If DataPortable Then
            But_Daten.Visible = False
            But_Default.Visible = False
            Bez2.Text = "Änderung in der Portable-Version nicht möglich."
        End If

        ' Escape closes the form only once loading has finished.
        ButStart = True
    End Sub

    Private Sub Form71_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        InWork = False
    End Sub

    Private Sub Form71_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape And ButStart = True Then Me.Close()
    End Sub

    Private Sub But_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_OK.Click
        ANT71 = True
        ' This keeps DataFolder unchanged; only Form71Database receives the new path.
        If DataPortable = False Then Save_Datafolder()
        Me.Close()
    End Sub

    Private Sub But_OK_Enabled()
        ' The comparison is exact text, so "C:\Db" and "C:\Db\" count as different folders.
        If TextDaten.Text <> DataFolder Then ' Nur wenn Datenbank-Ordner geändert wurde, kann die Änderung übernommen werden
            But_OK.Enabled = True
        Else
            But_OK.Enabled = False
        End If

        ' Default is disabled while the text already equals the standard folder under
        ' WinDocFolder.
        If TextDaten.Text <> WinDocFolder & "Normeto6 - Datenbank" & "\" Then ' ist der Standardpfad?
            But_Default.Enabled = True
        Else
            But_Default.Enabled = False
        End If
    End Sub

    Private Sub But_Default_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Default.Click
        Dim ret As Integer
        ret = MSG_SHOW(CType(Me, Form), 3, 2, 3, "Möchten Sie wirklich den Standardordner für die Datenbank verwenden?", "")
        ' Setting the text fires TextChanged, which updates both buttons.
        If ret = JA Then TextDaten.Text = WinDocFolder & "Normeto6 - Datenbank" & "\"
    End Sub


    Private Sub But_ESC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_ESC.Click
        Me.Close()
    End Sub

    Private Sub Read_Datafolder()  ' Datenbankordner einlesen
        TextDaten.Text = DataFolder
    End Sub

    Private Sub Save_Datafolder()
        Form71Database = AddBackS(TextDaten.Text)
    End Sub


    Private Sub But_Daten_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Daten.Click
        Dim Pfad As String
        Dim ret As DialogResult  'Rückgabewert des Dialoges
        Dim ret1 As Integer

        ' The dialog opens on the current folder, or on the standard folder if the current one no
        ' longer exists.
        If Directory.Exists(DataFolder) Then
            FolderDialog.SelectedPath = DataFolder
        Else
            FolderDialog.SelectedPath = WinDocFolder & "Normeto6 - Datenbank\"
        End If
        FolderDialog.Description = "Wählen Sie hier einen Ordner aus, der für die Datenbank verwendet werden soll."
        FolderDialog.ShowNewFolderButton = True


        ret = FolderDialog.ShowDialog  ' aktuellen Modus anzeigen
        If ret = DialogResult.OK Then   'testen ob ok geklickt wurde
            If FolderIsReadOnly(FolderDialog.SelectedPath) = True Then
                ret1 = MSG_SHOW(CType(Me, Form), 1, 1, 1, "Der Ordner " & ANF & FolderDialog.SelectedPath & ANF & " ist schreibgeschützt und kann nicht für die Datenbank verwendet werden!", "")
            Else
                Pfad = AddBackS(FolderDialog.SelectedPath)
                ' Both paths are compared with forward slashes. The choice is rejected when it
                ' occurs anywhere in the backup path; for example, choosing "D:\Data\" with backup
                ' "D:\Data\Backup\" gives InStr 1.
                If InStr(ASet.f7_BackupFolder.Replace("\", "/"), Pfad.Replace("\", "/")) > 0 Then
                    ret1 = MSG_SHOW(CType(Me, Form), 1, 3, 1, "Nach Ihrer Auswahl ist der Datenbank-Ordner im Backup-Ordner oder einem Unterordner des Backup-Ordners. Bitte wählen Sie einen anderen Zielordner für die Datenbank aus!", "")
                Else
                    ' The check runs on the path after AddBackS, so only the text this returns is
                    ' tested for a double backslash.
                    If Pfad.Contains("\\") Then
                        ret1 = MSG_SHOW(CType(Me, Form), 1, 1, 1, "Eine Netzwerkadresse kann nicht angegeben werden, da die Funktionen stark verlangsamt werden. Geben Sie statt dessen einen Ordner auf einem Netzlaufwerk an.", "")
                        TextDaten.Focus()
                    Else
                        ' A network drive only triggers a warning; the path is still accepted.
                        If FolderIsNet(Pfad) Then ret1 = MSG_SHOW(CType(Me, Form), 1, 1, 1, "Der Ordner " & ANF & Pfad & ANF & " befindet sich auf einem Netzlaufwerk. Dies kann den Programmablauf verlangsamen.", "")
                        ' A read-only or rejected choice leaves TextDaten, and so the buttons,
                        ' unchanged.
                        TextDaten.Text = Pfad
                        ToolTippN.SetToolTip(TextDaten, "Aktueller Datenbank-Ordner: " & TextDaten.Text)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub TextDaten_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextDaten.TextChanged
        But_OK_Enabled()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PictureBox1.Click
        ' Only in debug mode, clicking the picture fills in a fixed test folder.
        If NormetoDebug = True Then TextDaten.Text = "D:\Tmp\Normeto6 - Datenbank\"
    End Sub
End Class
