' Handles the change events of the extra-field and password controls on this form, and loads and
' stores the database password settings. Nearly every handler ends by calling But_OK_Enabled, and
' the password handlers also call Status_Set, so those two calls are the shared refresh after any
' edit. Read_Passwort fills the password page from Grund and must run before Save_Passwort writes
' the page back into Grund.ASet, DataPassArt, DataPassPP and SecurePP. NoSelectItem is raised
' around programmatic changes so the change handlers skip their own refresh. But_USBFile.Tag
' carries the chosen key-file path from the save dialog to Save_Passwort.
Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marking every key as handled blocks typed input, so the value can change only by picking
    ''' from the list. Each of these KeyPress handlers does the same for its combo box.
    ''' </summary>
    Private Sub ComboFeld3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFeld3.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboFeld4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFeld4.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboFeld5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFeld5.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboFeld6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboFeld6.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboPos1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPos1.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboPos2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPos2.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboPos3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPos3.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboPos4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPos4.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboPos5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPos5.KeyPress
        e.Handled = True
    End Sub
    Private Sub ComboPos6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ComboPos6.KeyPress
        e.Handled = True
    End Sub

    ''' <summary>
    ''' Selecting the first entry forces the paired position box back to "vor". Any other entry
    ''' leaves the position as it is. Every path re-evaluates the OK button.
    ''' </summary>
    Private Sub ComboFeld1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFeld1.SelectedIndexChanged
        If ComboFeld1.SelectedIndex = 0 Then ComboPos1.Text = "vor"
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboFeld2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFeld2.SelectedIndexChanged
        If ComboFeld2.SelectedIndex = 0 Then ComboPos2.Text = "vor"
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboFeld3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFeld3.SelectedIndexChanged
        If ComboFeld3.SelectedIndex = 0 Then ComboPos3.Text = "vor"
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboFeld4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFeld4.SelectedIndexChanged
        If ComboFeld4.SelectedIndex = 0 Then ComboPos4.Text = "vor"
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboFeld5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFeld5.SelectedIndexChanged
        If ComboFeld5.SelectedIndex = 0 Then ComboPos5.Text = "vor"
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboFeld6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboFeld6.SelectedIndexChanged
        If ComboFeld6.SelectedIndex = 0 Then ComboPos6.Text = "vor"
        Call But_OK_Enabled()
    End Sub

    Private Sub RegName1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegName1.TextChanged
        Call But_OK_Enabled()
    End Sub

    ''' <summary>
    ''' ZZZ_Mark picks which block of six BezN entries holds the default name for this field: 0 or 1
    ''' use entries 1 to 6, 2 uses 7 to 12, and any other value uses 13 to 18. Text50 compares
    ''' against the first entry of its block, so with ZZZ_Mark 2 it is checked against BezN(7).
    ''' </summary>
    Private Sub Text50_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text50.TextChanged
        Dim XX As String

        Select Case ZZZ_Mark
            Case 0, 1
                XX = BezN(1)
            Case 2
                XX = BezN(7)
            Case Else
                XX = BezN(13)
        End Select
        ' The field and position combos are shown only when the box holds text that differs from
        ' the default name. Clearing the box, or typing the default name back, resets the combos
        ' to "Standard" and "vor" and hides them, so hidden combos never keep a stale choice.
        If Text50.Text.Length > 0 And Text50.Text <> XX And Text50.Text <> "" Then
            ComboFeld1.Visible = True
            ComboPos1.Visible = True
        Else
            ComboFeld1.Text = "Standard"
            ComboFeld1.Visible = False
            ComboPos1.Text = "vor"
            ComboPos1.Visible = False
        End If
        Call But_OK_Enabled()
    End Sub

    ''' <summary>
    ''' Same rule as Text50, using the second entry of the block: BezN(2), BezN(8) or BezN(14).
    ''' </summary>
    Private Sub Text51_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text51.TextChanged
        Dim XX As String

        Select Case ZZZ_Mark
            Case 0, 1
                XX = BezN(2)
            Case 2
                XX = BezN(8)
            Case Else
                XX = BezN(14)
        End Select
        If Text51.Text.Length > 0 And Text51.Text <> XX And Text51.Text <> "" Then
            ComboFeld2.Visible = True
            ComboPos2.Visible = True
        Else
            ComboFeld2.Text = "Standard"
            ComboFeld2.Visible = False
            ComboPos2.Text = "vor"
            ComboPos2.Visible = False
        End If
        Call But_OK_Enabled()
    End Sub

    ''' <summary>
    ''' Same rule, using the third entry of the block: BezN(3), BezN(9) or BezN(15).
    ''' </summary>
    Private Sub Text52_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text52.TextChanged
        Dim XX As String

        Select Case ZZZ_Mark
            Case 0, 1
                XX = BezN(3)
            Case 2
                XX = BezN(9)
            Case Else
                XX = BezN(15)
        End Select
        If Text52.Text.Length > 0 And Text52.Text <> XX And Text52.Text <> "" Then
            ComboFeld3.Visible = True
            ComboPos3.Visible = True
        Else
            ComboFeld3.Text = "Standard"
            ComboFeld3.Visible = False
            ComboPos3.Text = "vor"
            ComboPos3.Visible = False
        End If
        Call But_OK_Enabled()
    End Sub

    ''' <summary>
    ''' Same rule, using the fourth entry of the block: BezN(4), BezN(10) or BezN(16).
    ''' </summary>
    Private Sub Text53_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text53.TextChanged
        Dim XX As String

        Select Case ZZZ_Mark
            Case 0, 1
                XX = BezN(4)
            Case 2
                XX = BezN(10)
            Case Else
                XX = BezN(16)
        End Select
        If Text53.Text.Length > 0 And Text53.Text <> XX And Text53.Text <> "" Then
            ComboFeld4.Visible = True
            ComboPos4.Visible = True
        Else
            ComboFeld4.Text = "Standard"
            ComboFeld4.Visible = False
            ComboPos4.Text = "vor"
            ComboPos4.Visible = False
        End If
        Call But_OK_Enabled()
    End Sub

    ''' <summary>
    ''' Same rule, using the fifth entry of the block: BezN(5), BezN(11) or BezN(17).
    ''' </summary>
    Private Sub Text54_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text54.TextChanged
        Dim XX As String

        Select Case ZZZ_Mark
            Case 0, 1
                XX = BezN(5)
            Case 2
                XX = BezN(11)
            Case Else
                XX = BezN(17)
        End Select
        If Text54.Text.Length > 0 And Text54.Text <> XX And Text54.Text <> "" Then
            ComboFeld5.Visible = True
            ComboPos5.Visible = True
        Else
            ComboFeld5.Text = "Standard"
            ComboFeld5.Visible = False
            ComboPos5.Text = "vor"
            ComboPos5.Visible = False
        End If
        Call But_OK_Enabled()
    End Sub

    ''' <summary>
    ''' Same rule, using the sixth entry of the block: BezN(6), BezN(12) or BezN(18).
    ''' </summary>
    Private Sub Text55_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text55.TextChanged
        Dim XX As String

        Select Case ZZZ_Mark
            Case 0, 1
                XX = BezN(6)
            Case 2
                XX = BezN(12)
            Case Else
                XX = BezN(18)
        End Select
        If Text55.Text.Length > 0 And Text55.Text <> XX And Text55.Text <> "" Then
            ComboFeld6.Visible = True
            ComboPos6.Visible = True
        Else
            ComboFeld6.Text = "Standard"
            ComboFeld6.Visible = False
            ComboPos6.Text = "vor"
            ComboPos6.Visible = False
        End If
        Call But_OK_Enabled()
    End Sub

    Private Sub ComboPos1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPos1.SelectedIndexChanged
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboPos2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPos2.SelectedIndexChanged
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboPos3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPos3.SelectedIndexChanged
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboPos4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPos4.SelectedIndexChanged
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboPos5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPos5.SelectedIndexChanged
        Call But_OK_Enabled()
    End Sub
    Private Sub ComboPos6_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboPos6.SelectedIndexChanged
        Call But_OK_Enabled()
    End Sub

    Private Sub CheckZusatz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckZusatz.CheckedChanged
        Call But_OK_Enabled()
    End Sub

    ''' <summary>
    ''' Rebuilds the password page from Grund. A non-Nothing SecurePP selects the user branch,
    ''' otherwise the administrator branch runs. Each branch sets the level number 1 to 5, its
    ''' colour and the Bez72 text.
    ''' </summary>
    Private Sub Read_Passwort()
        ' Status_AN stays False while the controls are filled and is set True again only just
        ' before the final Status_Set call.
        Status_AN = False

        LabLeg1.Text = "Ihre Datenbank wird mit einem Passwort und einer Schlüsseldatei verschlüsselt." & vbCrLf &
            "(Größtmögliche Verschlüsselung der Datenbank.)"

        LabLeg2.Text = "Hohe Verschlüsselung Ihrer Datenbank." & vbCrLf &
            "Empfohlen, wenn Sie Bankverbindungen, Kundennummern oder Login-Daten speichern."

        LabLeg3.Text = "Ihre Datenbank ist mit Ihrem Passwort geschützt und kann nur mit Ihrem Passwort geöffnet werden."

        LabLeg4.Text = "Ihre Datenbank ist mit Ihrem Passwort geschützt. Ein schreibgeschützter Zugriff ohne Passwort " & vbCrLf &
            "ist möglich. Sinnvoll, wenn Sie Adress Little auf einem Netzlaufwerk mit mehreren Nutzern verwenden."

        LabLeg5.Text = "Ihre Datenbank wird mit einer Standardverschlüsselung gespeichert." & vbCrLf &
            "Sie benötigen hier kein Passwort."

        ' These legend colours are the same values the level label gets below: level 1 orange, 2
        ' brown, 3 green, 4 blue, 5 grey.
        LabLegNR1.ForeColor = Color.DarkOrange
        LabLegNR2.ForeColor = Color.FromArgb(159, 89, 29)
        LabLegNR3.ForeColor = Color.FromArgb(30, 151, 70)
        LabLegNR4.ForeColor = Color.FromArgb(77, 116, 194)
        LabLegNR5.ForeColor = Color.FromArgb(178, 178, 178)

        ' The key-file controls start hidden with no path. They are shown again only when the user
        ' branch finds an existing key file, or later from the password TextChanged handlers.
        But_USBFile.Tag = ""
        But_USBFile.Text = "Neue &Schlüsseldatei erstellen und laden"
        But_USBFile.Visible = False
        But_USBDEL.Visible = False
        Lab_ButUSB.Visible = False
        DeleteOld_USBFile = ""

        If Grund.SecurePP IsNot Nothing Then
            'Benutzer

            BezSafe.Visible = False
            ' In the user branch the protect-all option is hidden and forced on, so Save_Passwort
            ' will store True for f7_SafeAll.
            CheckSafeAll.Visible = False
            CheckSafeAll.Checked = True

            ' MerkText70 keeps the trimmed password as it was on load, before any edit.
            Text70.Text = Grund.SecureToString(Grund.SecurePP, 0)
            Text71.Text = Text70.Text
            MerkText70 = Text70.Text.Trim

            ' An existing key file at the stored path means level 1. Its path is remembered in
            ' DeleteOld_USBFile so Save_Passwort can delete it if a different key file is chosen.
            If IO.File.Exists(Grund.ASet.f7_DataUSBFile) Then
                'USB-Riegel in 1 !!!!
                DeleteOld_USBFile = Grund.ASet.f7_DataUSBFile
                Bez72.Text = "Schutz der Datenbank ist hier am höchsten." & vbCrLf & "Zum Öffnen der Datenbank benötigen Sie Ihr Passwort und eine Schlüsseldatei!"
                LabSaveLevel.Text = "1"
                ToolTippN.SetToolTip(LabSaveLevel, LabLeg1.Text)
                LabSaveLevel.ForeColor = Color.DarkOrange
                LabSafeStateColor.BackColor = Color.DarkOrange
                But_USBFile.Visible = True
                But_USBDEL.Visible = True
                But_USBFile.Tag = Grund.ASet.f7_DataUSBFile
                But_USBFile.Text = Grund.GetFileNameOfPath(Grund.ASet.f7_DataUSBFile)
            Else
                'Normales Passwort
                Bez72.Text = "Schutz der Datenbank ist hoch." & vbCrLf & "Zum Öffnen der Datenbank benötigen Sie Ihr Passwort!"
                LabSaveLevel.Text = "2"
                ToolTippN.SetToolTip(LabSaveLevel, LabLeg2.Text)
                LabSaveLevel.ForeColor = Color.FromArgb(159, 89, 29)
                LabSafeStateColor.BackColor = Color.FromArgb(159, 89, 29)
            End If
        Else
            'Administrator
            BezSafe.Visible = True
            ' In the administrator branch the protect-all option is shown and takes its stored
            ' value.
            CheckSafeAll.Visible = True
            CheckSafeAll.Checked = Grund.ASet.f7_SafeAll

            ' NoPassword stays True if DataPassPP is Nothing or decodes to an empty string. Either
            ' case falls through to the level 5 block below.
            Dim NoPassword = True
            If Grund.DataPassPP IsNot Nothing Then
                If Grund.SecureToString(Grund.DataPassPP, 0) <> "" Then
                    NoPassword = False
                    Text70.Text = Grund.SecureToString(Grund.DataPassPP, 0)
                    Text71.Text = Text70.Text
                    MerkText70 = Text70.Text.Trim

                    ' DataPassArt 0 is a full password (level 3) and 1 is read-only access without
                    ' a password (level 4). Any other value shows level 5 even though a password
                    ' is present.
                    Select Case Grund.DataPassArt
                        Case 0
                            CheckWriteOff.Checked = False

                            ' When f7_chkAES256 is True, this case leaves Bez72 and the level
                            ' label unchanged, so they keep whatever they held before this call.
                            If Grund.ASet.f7_chkAES256 = False Then
                                Bez72.Text = "Passwortschutz ist aktiviert!"
                                LabSaveLevel.Text = "3"
                                ToolTippN.SetToolTip(LabSaveLevel, LabLeg3.Text)
                                LabSaveLevel.ForeColor = Color.FromArgb(30, 151, 70)
                                LabSafeStateColor.BackColor = Color.FromArgb(30, 151, 70)
                            End If
                            CheckSuspend.Checked = Grund.ASet.f7_chkSuspend
                            CheckSuspend.Visible = True

                        Case 1
                            CheckWriteOff.Checked = True

                            Bez72.Text = "Passwortschutz ist aktiviert. Zugriff ohne Passwort nur schreibgeschützt möglich!" & vbCrLf & "Zum Ändern der Datenbank benötigen Sie Ihr Passwort!"
                            LabSaveLevel.Text = "4"
                            ToolTippN.SetToolTip(LabSaveLevel, LabLeg4.Text)
                            LabSaveLevel.ForeColor = Color.FromArgb(77, 116, 194)
                            LabSafeStateColor.BackColor = Color.FromArgb(77, 116, 194)

                        Case Else
                            Bez72.Text = "Passwortschutz ist NICHT aktiv!" & vbCrLf & "Standardverschlüssselung wird verwendet."
                            LabSaveLevel.Text = "5"
                            LabSaveLevel.ForeColor = Color.FromArgb(178, 178, 178)
                            LabSafeStateColor.BackColor = Color.FromArgb(178, 178, 178)
                            ToolTippN.SetToolTip(LabSaveLevel, LabLeg5.Text)

                    End Select
                End If
            End If
            If NoPassword = True Then
                Bez72.Text = "Passwortschutz ist NICHT aktiv!" & vbCrLf & "Standardverschlüssselung wird verwendet." & vbCrLf & "Im Normalfall völlig ausreichend." & vbCrLf & "Aber nicht sicher!"
                LabSaveLevel.Text = "5"
                LabSaveLevel.ForeColor = Color.FromArgb(178, 178, 178)
                LabSafeStateColor.BackColor = Color.FromArgb(178, 178, 178)
                ToolTippN.SetToolTip(LabSaveLevel, LabLeg5.Text)
            End If
        End If

        ' This runs after both branches, so the suspend checkbox ends up visible whichever branch
        ' ran.
        CheckSuspend.Visible = True

        CheckBackNO.Checked = Grund.ASet.f7_BackNO

        PicLengend.Size = Panel71.Size

        LabPass.Visible = False
        ' The Tag of 0 and the hidden label form the starting state Ani_LabPassPic works from at
        ' the end of this method.
        LabPass.Tag = 0

        Status_AN = True
        Call Status_Set()
        Call Ani_LabPassPic()
    End Sub

    ''' <summary>
    ''' Writes the page back into Grund. Only the trimmed text of both boxes counts. Matching
    ''' entries store a password, one empty box removes it, and a mismatch changes nothing except
    ''' f7_SafeAll.
    ''' </summary>
    Private Function Save_Passwort() As Boolean
        Dim KLAR As Boolean = True

        Save_Passwort = True
        Grund.ASet.f7_SafeAll = CheckSafeAll.Checked

        If Text70.Text.Trim <> "" And Text71.Text.Trim <> "" Then

            If Text70.Text.Trim = Text71.Text.Trim Then
                ' Eight characters is the threshold. A shorter password clears f7_chkAES256 and
                ' keeps the write-off choice. A longer one clears write-off and enables AES256
                ' with an optional key file.
                If Text70.Text.Trim.Length < 8 Or Text71.Text.Trim.Length < 8 Then
                    Grund.ASet.f7_chkAES256 = False
                Else

                    ' NoSelectItem is raised while unchecking so CheckWriteOff_CheckedChanged
                    ' skips its refresh during the save.
                    NoSelectItem = True
                    CheckWriteOff.Checked = False
                    NoSelectItem = False
                    ' The key-file setting is cleared first, so it stays empty unless the Tag
                    ' holds a path chosen in the save dialog since the last edit.
                    Grund.ASet.f7_DataUSBFile = ""

                    If But_USBFile.Tag IsNot Nothing Then
                        If But_USBFile.Tag.ToString <> "" Then
                            Grund.ASet.f7_DataUSBFile = But_USBFile.Tag.ToString
                            Grund.ASet.f7_USBKeyFolder = Grund.FolderPathOnly(Grund.ASet.f7_DataUSBFile)
                        End If
                    End If

                    Grund.ASet.f7_chkAES256 = True
                End If

                ' DataPassArt 1 is reachable only with a short password, because a long password
                ' has just unchecked write-off. For example, "abc12" with write-off checked gives
                ' 1 with AES256 off, while "abcdefgh12" gives 0 with AES256 on.
                Select Case CheckWriteOff.Checked
                    Case False
                        Grund.DataPassArt = 0
                    Case KLAR
                        Grund.ASet.f7_chkAES256 = False
                        Grund.DataPassArt = 1
                End Select

                'Passwort und Verschlüsselungsart
                Grund.DataPassPP = Grund.StringToSecure(Text70.Text.Trim)

                Grund.SecurePP = Grund.StringToSecure(Text70.Text.Trim)

                ' The old key file is deleted only when a new, different key file path was stored.
                ' Saving a long password without a key file leaves the old file in place.
                If DeleteOld_USBFile <> Grund.ASet.f7_DataUSBFile And Grund.ASet.f7_DataUSBFile <> "" Then
                    'OldUsb-Datei löschen
                    Grund.SafeDelete(DeleteOld_USBFile)
                End If
            End If
        Else
            'Passwort löschen
            Grund.SafeDelete(DeleteOld_USBFile)
            ' Password state is reset only when a password was set before. A page that had no
            ' password is left as it is.
            If Grund.DataPassPP IsNot Nothing Then
                If Grund.DataPassPP.Length > 0 Then
                    Grund.ASet.f7_chkAES256 = False
                    Grund.ASet.f7_chkSuspend = False
                    Grund.DataPassArt = 0
                    Grund.DataPassPP = Grund.StringToSecure("")
                    If Grund.SecurePP IsNot Nothing Then
                        Grund.SecurePP.Dispose()
                        Grund.SecurePP = Nothing
                    End If
                End If
            End If
        End If

    End Function

    Private Sub But_View_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_View.Click
        ' Clicking toggles between masked and plain text for both boxes together and swaps the eye
        ' icon to match. Focus returns to the first box.
        If Text70.PasswordChar = Nothing Then
            Text70.PasswordChar = "*"c
            Text71.PasswordChar = "*"c
            But_View.BackgroundImage = My.Resources.auge1
        Else
            Text70.PasswordChar = Nothing
            Text71.PasswordChar = Nothing
            But_View.BackgroundImage = My.Resources.auge2
        End If
        Text70.Focus()
    End Sub

    Private Sub But_PassGen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_PassGen.Click
        Dim OK As Integer

        ' Form31 is dropped after closing, and its result is read from Grund.Form31OK and
        ' Grund.Form31Pass.
        Form31.ShowDialog()
        Form31 = Nothing
        If Grund.Form31OK Then
            OK = Grund.OK
            ' Confirmation is asked only when a password is already typed. With an empty box, OK
            ' keeps Grund.OK and the generated password is taken directly.
            If Text70.Text <> "" Then
                OK = Grund.MSG_SHOW(Me, 2, 2, 3, "Möchten Sie das aktuelle Passwort überschreiben?", "")
            End If

            If OK = Grund.OK Then
                ' NoSelectItem suppresses the refresh in both TextChanged handlers while the two
                ' boxes are filled. The refresh then runs once below, after both boxes match.
                NoSelectItem = True
                Text70.Text = Grund.Form31Pass
                Text71.Text = Grund.Form31Pass
                NoSelectItem = False
                Call But_OK_Enabled()
                Call Status_Set()
                Text70.Focus()
            End If
            ' After any accepted dialog both boxes are unmasked, even when the overwrite was
            ' declined.
            Text70.PasswordChar = Nothing
            Text71.PasswordChar = Nothing
        End If
    End Sub

    ''' <summary>
    ''' The button and its label both open the same save dialog. The remove button appears only
    ''' after a file name was accepted.
    ''' </summary>
    Private Sub But_USBFile_Click(sender As Object, e As EventArgs) Handles But_USBFile.Click
        If USBFile_DialogSave() = True Then
            Call But_OK_Enabled()
            Call Status_Set()
            But_USBDEL.Visible = True
        End If
    End Sub

    Private Sub Lab_ButUSB_Click(sender As Object, e As EventArgs) Handles Lab_ButUSB.Click
        If USBFile_DialogSave() = True Then
            Call But_OK_Enabled()
            Call Status_Set()
            But_USBDEL.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the user confirms a file name. The path is kept in But_USBFile.Tag
    ''' and no file is written here.
    ''' </summary>
    Private Function USBFile_DialogSave() As Boolean
        USBFile_DialogSave = False

        ' The Tag is cleared before the dialog opens, so cancelling leaves no key file selected
        ' even if one was chosen before.
        But_USBFile.Tag = ""

        If IO.Directory.Exists(Grund.ASet.f7_USBKeyFolder) Then
            SaveDialog.InitialDirectory = Grund.ASet.f7_USBKeyFolder
        Else
            Dim XPfad As String = ""
            ' Among ready, writable removable drives the loop keeps the last one found. If none
            ' qualifies, XPfad stays empty and the documents folder is used.
            For Each item As IO.DriveInfo In IO.DriveInfo.GetDrives
                If item.IsReady Then
                    If item.DriveType = IO.DriveType.Removable Then
                        If Grund.FolderIsReadOnly(item.Name) = False Then
                            XPfad = item.Name
                        End If
                    End If
                End If
            Next
            If IO.Directory.Exists(XPfad) Then
                SaveDialog.InitialDirectory = XPfad
            Else
                SaveDialog.InitialDirectory = Grund.WinDocFolder
            End If
        End If
        ' "000#" pads to at least four digits. For example, startup count 7 gives
        ' "Normeto-0007.adbs".
        SaveDialog.FileName = "Normeto-" & Format(Grund.ASet.f1_Startup, "000#") & ".adbs"
        ' Only the .adbs filter is offered, and OverwritePrompt asks before an existing file name
        ' is reused.
        SaveDialog.Filter = "Adress Little - Schlüsseldatei (*.adbs)|*.adbs"
        SaveDialog.FilterIndex = 1
        SaveDialog.RestoreDirectory = True
        SaveDialog.Title = "Adress Little - Neue Schlüsseldatei speichern ..."
        SaveDialog.ValidateNames = False
        SaveDialog.OverwritePrompt = True

        If SaveDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            USBFile_DialogSave = True
            But_USBFile.Tag = SaveDialog.FileName
            But_USBFile.Text = Grund.GetFileNameOfPath(SaveDialog.FileName)
            Call But_OK_Enabled()
            Call Status_Set()
        End If
    End Function

    ''' <summary>
    ''' Forgets the chosen key file without touching any file on disk. Save_Passwort will then store
    ''' no key-file path.
    ''' </summary>
    Private Sub But_USBDEL_Click(sender As Object, e As EventArgs) Handles But_USBDEL.Click
        But_USBFile.Tag = ""
        But_USBFile.Text = "Neue &Schlüsseldatei erstellen und laden"
        But_USBFile.Focus()
        But_USBDEL.Visible = False
        Call But_OK_Enabled()
        Call Status_Set()
    End Sub

    Private Sub But_PassCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_PassCopy.Click
        ' Clipboard access can throw when another process holds the clipboard, and errors are
        ' ignored here. The empty-text check matters because Clipboard.SetText rejects an empty
        ' string.
        On Error Resume Next
        If Text70.Text <> "" Then
            Clipboard.Clear()
            Clipboard.SetText(Text70.Text)
        End If
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' The level label and the status text both act as the legend button, passing But_Leg as the
    ''' sender.
    ''' </summary>
    Private Sub LabSaveLevel_Click(sender As Object, e As EventArgs) Handles LabSaveLevel.Click
        Call But_Leg_Click(But_Leg, e)
    End Sub

    Private Sub Bez72_Click(sender As Object, e As EventArgs) Handles Bez72.Click
        Call But_Leg_Click(But_Leg, e)
    End Sub

    Private Sub But_Leg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_Leg.Click
        ' PassAnzPlay blocks a second click while a slide is running.
        If PassAnzPlay Then Exit Sub
        ' A visible legend is slid out starting from the panel's left edge with PassWho 1. A
        ' hidden one is placed at the panel's right edge with PassWho 0, made visible and slid in.
        ' The start position must be set before Pass_AniPlay.
        If PicLengend.Visible = True Then
            PassWho = 1
            PassAniZZ = Panel71.Left
            PicLengend.Left = PassAniZZ
            PicLengend.Top = Panel71.Top
            PicLengend.Visible = True
            Call Pass_AniPlay()
            But_Leg.BackgroundImage = My.Resources.dat_left_info16
            If Grund.ASet.f7_chkQuickInfo Then ToolTippN.SetToolTip(But_Leg, "Legende einblenden ...")
            Text70.Focus()
        Else
            If Grund.ASet.f7_chkWav Then My.Computer.Audio.Play(My.Resources.wav_popup, AudioPlayMode.Background)
            PassWho = 0
            PassAniZZ = (Panel71.Left + Panel71.Width)
            PicLengend.Left = PassAniZZ
            PicLengend.Top = Panel71.Top
            PicLengend.Visible = True
            Call Pass_AniPlay()
            But_Leg.BackgroundImage = My.Resources.dat_right_16
            If Grund.ASet.f7_chkQuickInfo Then ToolTippN.SetToolTip(But_Leg, "Legende ausblenden ...")
            Bez70.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Puts the legend in its hidden state at the panel's right edge, with the "show legend" icon
    ''' and tooltip.
    ''' </summary>
    Private Sub But_Leg_Start()
        PassWho = 1
        PassAniZZ = (Panel71.Left + Panel71.Width)
        PicLengend.Left = PassAniZZ
        PicLengend.Top = Panel71.Top
        PicLengend.Visible = False
        But_Leg.BackgroundImage = My.Resources.dat_left_info16
        If Grund.ASet.f7_chkQuickInfo Then ToolTippN.SetToolTip(But_Leg, "Legende einblenden ...")
    End Sub

    Private Sub Text70_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text70.KeyPress
        ' Enter (code 13) moves to the confirmation box and selects its text so it can be retyped.
        ' Handled stops the key from reaching the text box.
        If Asc(e.KeyChar) = 13 Then
            If Text71.CanFocus Then
                If Text71.Text <> "" Then Text71.SelectAll()
                Text71.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter in the confirmation box moves on to the write-off checkbox.
    ''' </summary>
    Private Sub Text71_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text71.KeyPress
        If Asc(e.KeyChar) = 13 Then
            CheckWriteOff.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub Text70_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text70.TextChanged
        ' The flag guards against re-entry: But_OK_Enabled and Status_Set run only when no other
        ' handler or programmatic change is already in progress.
        If NoSelectItem = False Then
            NoSelectItem = True
            Call But_OK_Enabled()
            Call Status_Set()
            NoSelectItem = False
        End If
        ' Options are shown only when both boxes hold the same non-empty text. Under 8 characters
        ' offers write-off, and 8 or more offers a key file, so typing the eighth matching
        ' character swaps them. Any edit also clears the chosen key file.
        If Text70.Text <> "" And Text71.Text <> "" And Text70.Text = Text71.Text Then
            If Text70.Text.Length < 8 Then
                CheckWriteOff.Visible = True
                But_USBFile.Visible = False
                Lab_ButUSB.Visible = False
            Else
                CheckWriteOff.Visible = False
                But_USBFile.Visible = True
                Lab_ButUSB.Visible = True
            End If
            But_USBFile.Tag = ""
            But_USBFile.Text = "Neue &Schlüsseldatei erstellen und laden"
        Else
            CheckWriteOff.Visible = False
            But_USBFile.Visible = False
            Lab_ButUSB.Visible = False
            But_USBFile.Tag = ""
            But_USBFile.Text = "Neue &Schlüsseldatei erstellen und laden"
        End If
    End Sub

    ''' <summary>
    ''' Same logic as Text70_TextChanged. Both handlers are needed because either box can be the
    ''' last one to change.
    ''' </summary>
    Private Sub Text71_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text71.TextChanged
        If NoSelectItem = False Then
            NoSelectItem = True
            Call But_OK_Enabled()
            Call Status_Set()
            NoSelectItem = False
        End If
        If Text70.Text <> "" And Text71.Text <> "" And Text70.Text = Text71.Text Then
            If Text71.Text.Length < 8 Then
                CheckWriteOff.Visible = True
                But_USBFile.Visible = False
                Lab_ButUSB.Visible = False
            Else
                CheckWriteOff.Visible = False
                But_USBFile.Visible = True
                Lab_ButUSB.Visible = True
            End If
            But_USBFile.Tag = ""
            But_USBFile.Text = "Neue &Schlüsseldatei erstellen und laden"
        Else
            CheckWriteOff.Visible = False
            But_USBFile.Visible = False
            Lab_ButUSB.Visible = False
            But_USBFile.Tag = ""
            But_USBFile.Text = "Neue &Schlüsseldatei erstellen und laden"
        End If
    End Sub

    ''' <summary>
    ''' Refreshes the OK button and status unless the change came from code that raised
    ''' NoSelectItem, such as Save_Passwort.
    ''' </summary>
    Private Sub CheckWriteOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckWriteOff.CheckedChanged
        If NoSelectItem = False Then
            NoSelectItem = True
            Call But_OK_Enabled()
            Call Status_Set()
            NoSelectItem = False
        End If
    End Sub

    ''' <summary>
    ''' Same guarded refresh as for the write-off checkbox, run when the protect-all option changes.
    ''' </summary>
    Private Sub CheckSafeAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckSafeAll.CheckedChanged
        If NoSelectItem = False Then
            NoSelectItem = True
            Call But_OK_Enabled()
            Call Status_Set()
            NoSelectItem = False
        End If
    End Sub

End Class
