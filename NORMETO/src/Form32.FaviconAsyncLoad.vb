' Downloads website favicons for stored entries and shows them in the ListSafe view, either for
' the current entry or for every entry in turn. Safe is indexed from 1 and matches ListSafe item
' i-1. FavNET marks each entry's state: only entries with a value below 2 and a URL accepted by
' Intern_WebCheck are processed, failures are set to 0, and successes to 1. While work runs,
' FavAni_RUN is True, PanelFav is shown and TB_Clip explains the wait. Every call ends with
' Favicon_ListLoad, whichever branch ran.
Imports NORMETO.Grund

Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Imports Keys = System.Windows.Forms.Keys
Imports System.IO
Imports System.Net.Security

Partial Public Class Form32
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' sOne True handles only the entry at SafeIndex. False runs the batch over all sAnz entries.
    ''' SelectIT only affects the single-entry path, where it reloads the list and reselects the
    ''' entry.
    ''' </summary>
    Private Async Sub Favicon(sOne As Boolean, Optional SelectIT As Boolean = True)
        If sOne Then
            If SafeIndex > 0 Then
                If Intern_WebCheck(Safe(SafeIndex).sUrl) And Safe(SafeIndex).FavNET < 2 Then
                    Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " TRUE")
                    Dim iKey As String = ""
                    ' If several items are selected, the last one's Tag is kept. With nothing
                    ' selected, KeyD is used.
                    For i = 0 To ListSafe.Items.Count - 1
                        If ListSafe.Items(i).Selected Then iKey = ListSafe.Items(i).Tag
                    Next
                    If iKey = "" Then iKey = KeyD
                    PanelFav_Lab.Text = "Einen Moment bitte ..." & vbCrLf & vbCrLf & "Symbol (Favicon) wird ermittelt ..."
                    PanelFav.Top = (ClientSize.Height / 2) - (PanelFav.Height / 2)
                    PanelFav.Left = (ClientSize.Width / 2) - (PanelFav.Width / 2)
                    PanelFav.Visible = True
                    ' The short await lets the centred panel paint before the download starts.
                    Await Task.Delay(100)

                    FavAni_ESC = False
                    FavAni_RUN = True
                    TB_Clip.Text = "Einen Moment bitte ... Es wird versucht das Favicon herunterzuladen."
                    LabIco1.Image = My.Resources.refresh_32
                    LabIco1.Visible = True
                    LabWin.Visible = False
                    ListSafe.Focus()
                    Me.Refresh()
                    Safe(SafeIndex).FavNET = 0
                    ' The selected key decides which entry SafeIndex points at before downloading.
                    ' An item found at list index 3 gives SafeIndex 4.
                    For i = 0 To ListSafe.Items.Count - 1
                        If CStr(ListSafe.Items(i).Tag) = iKey Then
                            SafeIndex = i + 1
                            Exit For
                        End If
                    Next
                    Favicon_GetDefault(SafeIndex, Safe(SafeIndex).KEY, Safe(SafeIndex).sUrl, sOne)
                    If Safe(SafeIndex).sBytes IsNot Nothing Then
                        ' Only a byte array longer than MinIconByte counts as a favicon. Otherwise
                        ' FavNET stays 0 and no image is added.
                        If Safe(SafeIndex).sBytes.Length > MinIconByte Then
                            Safe(SafeIndex).FavNET = 1
                            Safe(SafeIndex).sGDate = Format(Now, "dd.MM.yyyy HH:mm")
                            SafeEdit = True
                            ImageSafe.Images.Add(Image.FromStream(New MemoryStream(Safe(SafeIndex).sBytes)))
                            ' The new image is appended, so its index is always the last one in
                            ' ImageSafe.
                            ListSafe.Items(SafeIndex - 1).ImageIndex = ImageSafe.Images.Count - 1
                        End If
                    End If
                    ' Safe_LastEdit is stamped even when no icon was found.
                    Safe_LastEdit = Format(Now, "dd.MM.yyyy HH:mm")
                    ListSafe_LoginsAnz()
                    If SelectIT Then
                        List_Load()
                        ListSafeItem_Select(iKey)
                    End If
                    FavAni_RUN = False
                    TB_Clip.Text = ""
                    LabIco1.Image = My.Resources.clipboard_32
                    LabIco1.Visible = False
                    FavAni_ESC = False
                    PanelFav.Visible = False
                    LabWin.Visible = True
                End If
            End If
        Else
            Dim rr As Integer
            ' When f7_chkNoInfo is set, the warning is skipped and treated as confirmed.
            If ASet.f7_chkNoInfo Then
                rr = OK
            Else
                rr = MSG_SHOW(Me, 2, 2, 1, "Diese Funktion kann einige Minuten in Anspruch nehmen. Bitte schließen Sie dieses Fenster nicht.", "")
            End If
            If sAnz > 0 And rr = OK Then
                Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name & " FALSE")
                PanelFav.Top = (ClientSize.Height / 2) - (PanelFav.Height / 2)
                PanelFav.Left = (ClientSize.Width / 2) - (PanelFav.Width / 2)
                PanelFav.Visible = True
                Panel1.Enabled = False
                ListCat.Visible = False
                LabWin.Visible = False
                ' Disabling Panel1 and Tool and hiding ListCat keeps the user from changing the
                ' data while the loop runs.
                Tool.Enabled = False

                FavAni_ESC = False
                FavAni_RUN = True
                TB_Clip.Text = "Einen Moment bitte ... Es wird versucht die Favicons herunterzuladen."
                LabIco1.Image = My.Resources.refresh_32
                LabIco1.Visible = True
                ' The user's collapse setting is saved here and restored after the loop.
                Dim Collaps As Boolean = CollapsData
                CollapsData = True
                Intern_SetCollaps()
                Me.Refresh()
                PanelFav.Focus()
                PanelFav_But.Focus()
                For i = 1 To sAnz
                    If Intern_WebCheck(Safe(i).sUrl) And Safe(i).FavNET < 2 Then
                        ' The entry is selected before its download, so the list follows the
                        ' progress.
                        ListSafeItem_Select(Safe(i).KEY)
                        Favicon_GetDefault(i, Safe(i).KEY, Safe(i).sUrl, sOne)
                        ' In this loop, FavNET is reset after Favicon_GetDefault returns, not
                        ' before as in the single-entry path.
                        Safe(i).FavNET = 0
                        If Safe(i).sBytes IsNot Nothing Then
                            If Safe(i).sBytes.Length > MinIconByte Then
                                Safe(i).FavNET = 1
                                Safe(i).sGDate = Format(Now, "dd.MM.yyyy HH:mm")
                                SafeEdit = True
                                ImageSafe.Images.Add(Grund.Convert_ByteToImage(Safe(i).sBytes))
                                ListSafe.Items(SafeIndex - 1).ImageIndex = ImageSafe.Images.Count - 1
                            End If
                        End If
                    End If
                    ' Each pause lets the UI handle input. FavAni_ESC is checked right after, so a
                    ' stop request set during the pause ends the loop.
                    Await Task.Delay(200)

                    If FavAni_ESC Then Exit For
                Next
                List_Load()
                ' After the batch, the first entry is selected, whatever was selected before.
                ListSafeItem_Select(Safe(1).KEY)
                Safe_LastEdit = Format(Now, "dd.MM.yyyy HH:mm")
                ListSafe_LoginsAnz()
                FavAni_RUN = False
                TB_Clip.Text = ""
                LabIco1.Image = My.Resources.clipboard_32
                LabIco1.Visible = False
                FavAni_ESC = False
                PanelFav.Visible = False
                Panel1.Enabled = True
                ListCat.Visible = True
                Tool.Enabled = True
                LabWin.Visible = True
                CollapsData = Collaps
                Intern_SetCollaps()
            End If
        End If
        Favicon_ListLoad()
    End Sub
    ''' <summary>
    ''' Because this is an Async Sub, the caller continues at once, and List_Load runs on the form
    ''' after a 20 ms pause.
    ''' </summary>
    Private Async Sub List_Load_Async()
        Await Task.Delay(20)
        List_Load()
    End Sub

End Class
