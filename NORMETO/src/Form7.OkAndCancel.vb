' Handles the confirm and cancel side of a settings dialog. But_OK_Enabled compares each stored
' setting in ASet and several shared Data* values against the current controls and counts the
' differences. It shows the two OK buttons only when that count is above zero. But_OK_Click lets
' Save_Passwort act as a gate: only when it returns True do the other Save_* routines run,
' DataSave get set and the form close. But_OK_Settings_Click sets Form7SaveSettings and then takes
' the same path. The two picture-box handlers fill in test values when NormetoDebug is set;
' outside debug mode, PicSave runs the password generator instead.
Imports System
Imports System.Data.OleDb
Imports NORMETO.NativeAPI

Partial Public Class Form7
    Inherits System.Windows.Forms.Form

    Private Sub PicSave_Click(sender As Object, e As EventArgs) Handles PicSave.Click

        ' In debug mode both password boxes get the same fixed value, and only when the first box
        ' is empty, so values already typed are kept. Outside debug mode the click is passed to
        ' But_PassGen_Click with the same event arguments, as if that button had been pressed.
        If NormetoDebug Then
            If Text70.Text = "" Then
                Text70.Text = "0123456789"
                Text71.Text = "0123456789"
            End If
        Else
            But_PassGen_Click(But_PassGen, e)
        End If

    End Sub

    Private Sub PicBkp_Click(sender As Object, e As EventArgs) Handles PicBkp.Click
        ' Outside debug mode this click does nothing.
        If NormetoDebug Then
            TextBackup.Text = "D:\Tmp\Normeto6 - Backup"
        End If
    End Sub

    Private Sub But_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_OK.Click

        ' The flag is set before the password check, so it stays True even when Save_Passwort
        ' fails and the form stays open.
        Form7OK = True

        ' None of the remaining saves runs unless the password step succeeds. When it does, they
        ' run in this fixed sequence.
        If Save_Passwort() Then
            Save_Default()
            Save_View()
            Save_Reihenfolge()
            Save_Backup()
            Save_Zusatz()
            Save_Listen()
            Save_GrpIndex()
            Save_Extern()
            Save_Cal()
        Else
            ' Leaves the dialog open with DataSave unchanged, so the user can correct the password
            ' entries.
            Exit Sub
        End If

        ' Set only after every save routine has run.
        DataSave = True

        Close()

    End Sub

    Private Sub But_OK_Settings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_OK_Settings.Click

        ' Set before delegating, so it is already True while the save routines in But_OK_Click
        ' run. It also stays True if the password check aborts the save.
        Form7SaveSettings = True

        But_OK_Click(sender, e)

    End Sub
    ''' <summary>
    ''' Counts differences between the stored settings and the dialog's controls in i. The
    ''' register-specific field differences are counted separately in z and then added to i. Nothing
    ''' is compared and the buttons are left as they are unless But_Start is True.
    ''' </summary>
    Private Sub But_OK_Enabled()

        Dim i As Integer
        Dim a, o, z, h As Integer
        Dim st As Boolean = True

        ' A failing statement is skipped instead of raising. For example, if ComboAnz.Text is
        ' empty, CInt fails and that whole single-line If is skipped, so the difference is not
        ' counted.
        On Error Resume Next

        If But_Start Then

            If ASet.f7_chkMini <> CheckMini.Checked Then i += 1
            If ASet.f7_chkNetInfo <> CheckNetInfo.Checked Then i += 1
            If ASet.f7_chkGeburt <> CheckGeburt.Checked Then i += 1
            ' The combo text has its suffix removed before conversion. For example, "30 Tage
            ' ermitteln" becomes "30", which is compared with f7_GebTage.
            If ASet.f7_GebTage <> CInt(ComboGeb.Text.Replace(" Tage ermitteln", "")) Then i += 1
            If ASet.f7_chkGebOut <> CheckGebOut.Checked Then i += 1
            If ASet.f7_chkTrash <> CheckTrash.Checked Then i += 1
            If ASet.f7_chkTrashNO <> CheckTrashNO.Checked Then i += 1
            If ASet.f7_chkTask <> CheckTask.Checked Then i += 1
            If ASet.f7_chkNoInfo <> CheckNoInfo.Checked Then i += 1
            If ASet.f7_chkPaste <> CheckPaste.Checked Then i += 1
            If ASet.f7_chkQuickInfo <> CheckInfo.Checked Then i += 1
            If ASet.f7_chkLastFile <> CheckLastFile.Checked Then i += 1
            If ASet.f7_chkZufall <> CheckZufall.Checked Then i += 1
            If ASet.f7_chkUpper <> CheckUpper.Checked Then i += 1
            If ASet.f7_Cal7DaysStart <> Check7DayStart.Checked Then i += 1
            If ASet.f7_ChkUpdate <> CheckUpdate.Checked Then i += 1
            If ASet.f7_ChkMark <> CheckMark.Checked Then i += 1
            If ASet.f7_chkMarkExplorer <> CheckMarkExplorer.Checked Then i += 1
            If CheckSuspend.Checked <> ASet.f7_chkSuspend Then i += 1
            If CheckStartAni.Checked <> ASet.f7_StartAni Then i += 1
            If CheckSuperStart.Checked <> ASet.f7_SuperStart Then i += 1
            If CheckOffline.Checked <> ASet.f7_OFFLINE Then i += 1
            If ASet.f7_chkMenu <> CheckMenu.Checked Then i += 1
            If ASet.f7_chkSymbol <> CheckSymbol.Checked Then i += 1
            If ASet.f7_chkBlatt <> CheckBlatt.Checked Then i += 1
            If ASet.f7_chkDragDrop <> CheckDragDrop.Checked Then i += 1
            If ASet.f7_chkLines <> CheckLines.Checked Then i += 1
            If ASet.f7_ChkPlusMinus <> CheckPlusMinus.Checked Then i += 1
            If ASet.f7_chkClient <> CheckClient.Checked Then i += 1
            If ASet.f7_chkBank <> CheckBank.Checked Then i += 1
            If ASet.f7_chkBem <> CheckBem.Checked Then i += 1
            If ASet.f7_chkDirekt <> CheckDirekt.Checked Then i += 1
            If ASet.f7_chkClip <> CheckClip.Checked Then i += 1
            If ASet.f7_chkAge <> CheckAge.Checked Then i += 1
            If ASet.f7_chkStern <> CheckStern.Checked Then i += 1
            If ASet.f7_chkGS <> CheckGS.Checked Then i += 1
            If ASet.f7_chkFastMouse <> CheckFastMouse.Checked Then i += 1
            If ASet.f7_ChkRowColor <> CheckRowColor.Checked Then i += 1
            If ASet.f7_chkStatus <> CheckStatus.Checked Then i += 1
            If ASet.f7_chkUrlShort <> CheckUrlShort.Checked Then i += 1
            If ASet.f7_chkWav <> CheckWav.Checked Then i += 1
            If ASet.f1_NameBezDB <> TreeText.Text Then i += 1
            If ASet.f7_CalView <> CheckCalView.Checked Then i += 1
            If ASet.f7_DeathYear <> CheckDeathYear.Checked Then i += 1
            If ASet.f7_ChkFotoAni <> CheckFotoAni.Checked Then i += 1
            If ASet.f7_RgbBar <> CheckRgbBar.Checked Then i += 1
            If ASet.f7_RenameNode <> CheckRenameNode.Checked Then i += 1
            If ASet.f1_TextAdapt <> CheckTextAdapt.Checked Then i += 1
            If ASet.f1_TitleDB <> CheckTitleDB.Checked Then i += 1
            If ASet.f1_TitleBkp <> CheckTitleBkp.Checked Then i += 1
            If ASet.f1_TitleExe <> CheckTitleExe.Checked Then i += 1
            If ASet.f7_BackupAnz <> CInt(ComboAnz.Text) Then i += 1
            If ASet.f7_BackupFolder <> TextBackup.Text Then i += 1
            If ASet.f7_BackNO <> CheckBackNO.Checked Then i += 1
            If ASet.f7_Extern0 <> TextExt400.Text Then i += 1
            If ASet.f7_Extern1 <> TextExt401.Text Then i += 1
            If ASet.f7_Extern2 <> TextExt402.Text Then i += 1
            If ASet.f7_Extern3 <> TextExt403.Text Then i += 1
            If ASet.f7_Extern4 <> TextExt404.Text Then i += 1
            ' The group field settings are compared with the shared GrpFeld/GrpFeldArt values
            ' rather than with controls.
            If GrpFeld1 <> ASet.f7_Field1 Then i += 1
            If GrpFeld2 <> ASet.f7_Field2 Then i += 1
            If GrpFeld3 <> ASet.f7_Field3 Then i += 1
            If GrpFeld4 <> ASet.f7_Field4 Then i += 1
            If GrpFeld5 <> ASet.f7_Field5 Then i += 1
            If GrpFeld6 <> ASet.f7_Field6 Then i += 1
            If GrpFeldArt1 <> ASet.f7_FieldTyp1 Then i += 1
            If GrpFeldArt2 <> ASet.f7_FieldTyp2 Then i += 1
            If GrpFeldArt3 <> ASet.f7_FieldTyp3 Then i += 1
            If GrpFeldArt4 <> ASet.f7_FieldTyp4 Then i += 1
            If GrpFeldArt5 <> ASet.f7_FieldTyp5 Then i += 1
            If GrpFeldArt6 <> ASet.f7_FieldTyp6 Then i += 1
            If ASet.f7_chk_Col8 <> CheckCol8.Checked Then i += 1
            If ASet.f7_chk_Col9 <> CheckCol9.Checked Then i += 1
            If ASet.f7_chk_Col11 <> CheckCol11.Checked Then i += 1
            If ASet.f7_chk_Col12 <> CheckCol12.Checked Then i += 1
            If ASet.f7_chkFilter <> CheckFilter.Checked Then i += 1
            If ASet.f7_Gitter <> CheckGitter.Checked Then i += 1
            If ASet.f7_SetDetail <> CheckSetDetail.Checked Then i += 1
            If ASet.f7_FavView <> CheckFavView.Checked Then i += 1
            If ASet.f7_Skin <> ComboSkin.SelectedIndex Then i += 1

            '0 - Beide Farbverläufe
            '1 - Nur Titelzeile
            '2 - Nur Kopfzeile
            Select Case CheckHeader.Checked
                ' st is True, so the cases are unchecked and checked. Unchecked counts as a change
                ' only when the stored value is 2, and checked counts only when it is 0. A stored
                ' 1 never counts. For example, stored 0 with the box checked adds 1.
                Case False
                    If ASet.f7_chkHeader = 2 Then i += 1
                Case st
                    If ASet.f7_chkHeader = 0 Then i += 1
            End Select

            If ASet.f7_chkFolUnder <> CheckFolUnder.Checked Then i += 1
            ' ButOK_Reihe, ComboSave and a checked CheckMaske each count as one change on their
            ' own, with no stored value compared.
            If ButOK_Reihe = True Then i += 1
            If ASet.f7_chkColorReg <> CheckColorReg.Checked Then i += 1
            If ASet.f7_chkSymReg2 <> CheckSymReg2.Checked Then i += 1
            If ASet.f7_chkCoFont <> CoFont.Text Then i += 1

            ' When a password is stored, the entry counts only if both boxes match each other and
            ' differ from the decoded stored value. Boxes that differ from each other count
            ' nothing.
            If DataPassPP IsNot Nothing Then
                If Text70.Text = Text71.Text Then
                    If Text70.Text <> SecureToString(DataPassPP, 0) Then i += 1
                End If
            Else
                ' With no stored password, any matching, non-empty pair counts as a change.
                If Text70.Text = Text71.Text And Text70.Text <> "" And Text71.Text <> "" Then i += 1
            End If
            ' The checkbox maps to DataPassArt: checked must equal 1 and unchecked must equal 0,
            ' otherwise one change is counted.
            Select Case CheckWriteOff.Checked
                Case False
                    If DataPassArt <> 0 Then i += 1
                Case st
                    If DataPassArt <> 1 Then i += 1
            End Select

            ' The comparison is skipped while the button has no Tag, so a USB file that was never
            ' chosen does not count.
            If But_USBFile.Tag IsNot Nothing Then
                If ASet.f7_DataUSBFile <> But_USBFile.Tag.ToString Then i += 1
            End If

            If ASet.f7_SafeAll <> CheckSafeAll.Checked Then i += 1
            If ComboSave = True Then i += 1
            If CheckMaske.Checked Then i += 1

            ' Entries are compared only when the list holds exactly vTags items. ListBox1 is
            ' zero-based and TagsVV is read from 1 to vTags, hence o - 1. For example, with 4
            ' stored tags and 5 listed items, nothing is compared.
            If TagsON And ListBox1.Items.Count = vTags Then
                For o = 1 To vTags
                    If ListBox1.Items(o - 1).ToString <> TagsVV(o) Then i += 1
                Next o
            End If

            ' ZZZ_Mark decides which stored block the shared controls Text50–55, ComboFeld1–6 and
            ' ComboPos1–6 are compared with. Values 0 and 1 use fields 1–6, 2 uses fields 7–12 and
            ' 3 uses fields 13–18. Any other value compares nothing and leaves z at 0.
            Select Case ZZZ_Mark

                Case 0, 1
                    If RegName1.Text <> DataRegNameA Then z += 1
                    If Text50.Text <> DataFeldBez1 Then z += 1
                    If Text51.Text <> DataFeldBez2 Then z += 1
                    If Text52.Text <> DataFeldBez3 Then z += 1
                    If Text53.Text <> DataFeldBez4 Then z += 1
                    If Text54.Text <> DataFeldBez5 Then z += 1
                    If Text55.Text <> DataFeldBez6 Then z += 1
                    If DataFeldSet1 <> RegIndex(ComboFeld1.Text) Then z += 1
                    If DataFeldSet2 <> RegIndex(ComboFeld2.Text) Then z += 1
                    If DataFeldSet3 <> RegIndex(ComboFeld3.Text) Then z += 1
                    If DataFeldSet4 <> RegIndex(ComboFeld4.Text) Then z += 1
                    If DataFeldSet5 <> RegIndex(ComboFeld5.Text) Then z += 1
                    If DataFeldSet6 <> RegIndex(ComboFeld6.Text) Then z += 1
                    If DataFeldPos1 <> VorIndex(ComboPos1.Text) Then z += 1
                    If DataFeldPos2 <> VorIndex(ComboPos2.Text) Then z += 1
                    If DataFeldPos3 <> VorIndex(ComboPos3.Text) Then z += 1
                    If DataFeldPos4 <> VorIndex(ComboPos4.Text) Then z += 1
                    If DataFeldPos5 <> VorIndex(ComboPos5.Text) Then z += 1
                    If DataFeldPos6 <> VorIndex(ComboPos6.Text) Then z += 1
                    If ASet.f7_chkZA <> CheckZusatz.Checked Then z += 1
                Case 2
                    If RegName1.Text <> DataRegNameB Then z += 1
                    If Text50.Text <> DataFeldBez7 Then z += 1
                    If Text51.Text <> DataFeldBez8 Then z += 1
                    If Text52.Text <> DataFeldBez9 Then z += 1
                    If Text53.Text <> DataFeldBez10 Then z += 1
                    If Text54.Text <> DataFeldBez11 Then z += 1
                    If Text55.Text <> DataFeldBez12 Then z += 1
                    If DataFeldSet7 <> RegIndex(ComboFeld1.Text) Then z += 1
                    If DataFeldSet8 <> RegIndex(ComboFeld2.Text) Then z += 1
                    If DataFeldSet9 <> RegIndex(ComboFeld3.Text) Then z += 1
                    If DataFeldSet10 <> RegIndex(ComboFeld4.Text) Then z += 1
                    If DataFeldSet11 <> RegIndex(ComboFeld5.Text) Then z += 1
                    If DataFeldSet12 <> RegIndex(ComboFeld6.Text) Then z += 1
                    If DataFeldPos7 <> VorIndex(ComboPos1.Text) Then z += 1
                    If DataFeldPos8 <> VorIndex(ComboPos2.Text) Then z += 1
                    If DataFeldPos9 <> VorIndex(ComboPos3.Text) Then z += 1
                    If DataFeldPos10 <> VorIndex(ComboPos4.Text) Then z += 1
                    If DataFeldPos11 <> VorIndex(ComboPos5.Text) Then z += 1
                    If DataFeldPos12 <> VorIndex(ComboPos6.Text) Then z += 1
                    If ASet.f7_chkZB <> CheckZusatz.Checked Then z += 1
                Case 3
                    If RegName1.Text <> DataRegNameC Then z += 1
                    If Text50.Text <> DataFeldBez13 Then z += 1
                    If Text51.Text <> DataFeldBez14 Then z += 1
                    If Text52.Text <> DataFeldBez15 Then z += 1
                    If Text53.Text <> DataFeldBez16 Then z += 1
                    If Text54.Text <> DataFeldBez17 Then z += 1
                    If Text55.Text <> DataFeldBez18 Then z += 1
                    If DataFeldSet13 <> RegIndex(ComboFeld1.Text) Then z += 1
                    If DataFeldSet14 <> RegIndex(ComboFeld2.Text) Then z += 1
                    If DataFeldSet15 <> RegIndex(ComboFeld3.Text) Then z += 1
                    If DataFeldSet16 <> RegIndex(ComboFeld4.Text) Then z += 1
                    If DataFeldSet17 <> RegIndex(ComboFeld5.Text) Then z += 1
                    If DataFeldSet18 <> RegIndex(ComboFeld6.Text) Then z += 1
                    If DataFeldPos13 <> VorIndex(ComboPos1.Text) Then z += 1
                    If DataFeldPos14 <> VorIndex(ComboPos2.Text) Then z += 1
                    If DataFeldPos15 <> VorIndex(ComboPos3.Text) Then z += 1
                    If DataFeldPos16 <> VorIndex(ComboPos4.Text) Then z += 1
                    If DataFeldPos17 <> VorIndex(ComboPos5.Text) Then z += 1
                    If DataFeldPos18 <> VorIndex(ComboPos6.Text) Then z += 1
                    If ASet.f7_chkZC <> CheckZusatz.Checked Then z += 1
            End Select

            ' z is kept apart until here so that it can be printed on its own below.
            i += z

            If ASet.f8_CalSymbol <> CheckSym.Checked Then i += 1
            If ASet.f8_CalGeb <> CheckGeb.Checked Then i += 1
            If ASet.f8_CalTermin <> CheckTermin.Checked Then i += 1
            If ASet.f8_CalFest <> CheckFest.Checked Then i += 1
            If ASet.f8_CalKW <> CheckKW.Checked Then i += 1
            If ASet.f8_MonatTag <> CheckMonatTag.Checked Then i += 1
            If ASet.f8_CalHeute <> CheckHeute.Checked Then i += 1
            If ASet.f8_CalErster <> CheckErster.Checked Then i += 1
            If ASet.f8_CalUserStartDate <> CheckUserStartDate.Checked Then i += 1
            ' The picker date is compared as a dd.MM.yyyy string, so only the day part matters.
            If ASet.f8_CalStartDate <> Format(CalDateTime.Value, "dd.MM.yyyy") Then i += 1
            If ASet.f8_CalWidth <> ComboCalWidth.Text Then i += 1

            ' The combo text is mapped to a number of days. Any text not listed, including an
            ' empty one, is treated as 90.
            Select Case ComboAnzDays.Text
                Case "6 Monate"
                    a = 182
                Case "1 Jahr"
                    a = 365
                Case "2 Jahre"
                    a = 730
                Case Else
                    a = 90
            End Select
            If ASet.f8_CalAnzDays <> a Then i += 1

            ' There is no Case Else, so unmatched text leaves h at its initial 0, the same as "0
            ' Tage".
            Select Case ComboAnzHeute.Text
                Case "0 Tage"
                    h = 0
                Case "3 Tage"
                    h = 3
                Case "7 Tage"
                    h = 7
                Case "14 Tage"
                    h = 14
                Case "21 Tage"
                    h = 21
                Case "28 Tage"
                    h = 28
            End Select
            If ASet.f8_CalAnzHeute <> h Then i += 1

            If ASet.f8_MonatTagEnde <> CheckMonatTagEnde.Checked Then i += 1
            If ASet.f8_Moon <> CheckMoon.Checked Then i += 1

            ' Writes the total and the register-specific share to the debug output.
            Debug.Print(" |BB " & i & " - " & z)

            ' Any difference shows both OK buttons and changes the ESC tooltip to discarding
            ' changes. With zero differences both buttons are hidden and ESC reads as continuing
            ' unchanged.
            If i > 0 Then
                But_OK.Visible = True
                But_OK_Settings.Visible = True
                ToolTippN.SetToolTip(But_ESC, "Die Änderung der Einstellungen komplett verwerfen ...")
            Else
                But_OK.Visible = False
                But_OK_Settings.Visible = False
                ToolTippN.SetToolTip(But_ESC, "Ohne Änderung der Einstellungen fortfahren ...")
            End If

        End If

        ' Turns off the resume-next handling set at the start of the method.
        On Error GoTo 0

    End Sub

    ''' <summary>
    ''' Closes without running any save routine, and sets neither DataSave nor Form7OK.
    ''' </summary>
    Private Sub But_ESC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles But_ESC.Click
        Close()
    End Sub

End Class
