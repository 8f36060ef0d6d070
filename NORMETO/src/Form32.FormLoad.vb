' Loading the window restores its saved bounds or centers it on the parent, picks a collapsed or
' detailed list layout, then loads categories, the list and favicons before selecting an entry.
' With no entries, the data panel is hidden, the collapsed layout is forced and a start panel is
' centered. The main form is hidden and this window is brought forward.
Partial Public Class Form32
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form-Designer generierter Code "

    Public WithEvents ImageSafe As ImageList
    Public WithEvents ImageCat As ImageList
#End Region

    Private Sub Form32_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Debug.Print(" |" & System.Reflection.MethodBase.GetCurrentMethod().Name)
        ' On Error Resume Next

        InWork = True
        Me.Text = "Adress Little - Logins"
        Set_Color()
        MerkDataIndex = DataIndex
        ' A saved height of zero means no bounds have been stored yet, so the form centers on its
        ' parent instead.
        If ASet.f32_Height = 0 Then
            Me.StartPosition = FormStartPosition.CenterParent
        Else
            Me.StartPosition = FormStartPosition.Manual
            Me.Left = ASet.f32_Left
            Me.Top = ASet.f32_Top
            Me.Width = ASet.f32_Width
            Me.Height = ASet.f32_Height
        End If

        ' With no entries, the collapsed state is also written back into the settings.
        If sAnz = 0 Then
            ASet.f32_Collaps = True
        End If

        CollapsData = ASet.f32_Collaps
        Tool.ShowItemToolTips = ASet.f7_chkQuickInfo
        If sAnz = 0 Then
            Panel1.Visible = False
            CollapsData = True
        End If
        If CollapsData Then
            Tool_Collaps.Image = My.Resources.dat_left_16
            ListSafe.View = View.List
            Tool_View.Image = My.Resources.view4_16
        Else
            Tool_Collaps.Image = My.Resources.dat_right_16
            ListSafe.View = View.Details
            Tool_View.Image = My.Resources.view2_16
        End If

        Tool.Left = 0

        ' The saved view setting overrides the view chosen from the collapsed state; any value
        ' other than 1 or 3 keeps that view.
        If ASet.f32_ViewList = 1 Then ListSafe.View = View.Details
        If ASet.f32_ViewList = 3 Then ListSafe.View = View.List
        Intern_SortImage(ASet.f32_Sort)
        Intern_SetCollaps()
        Intern_SafeO_Null()

        Cat_Load()
        Cat_ItemSet(CatAlleText)
        IsStart = True

        List_Load()

        Favicon_ListLoad()

        If Form32SafeKey <> "" Then
            ListSafeItem_Select(Form32SafeKey)
        Else
            ListSafeItem_Select("")
        End If

        My.Forms.Form1.Visible = False
        ' Raising TopMost briefly and then clearing it brings the window to the front without
        ' keeping it above other windows.
        Me.TopMost = True
        Threading.Thread.Sleep(100)
        Me.TopMost = False
        Me.Visible = True

        ListSetColAll()
        ListSafe_LoginsAnz()

        My.Forms.Form1.Cursor = Cursors.Default
        If sAnz = 0 Then
            ' Example: client height 500 and panel height 100 give a top of 200, which is then
            ' moved up 40 to 160.
            PanelStart.Top = CInt((Me.ClientSize.Height / 2) - (PanelStart.Height / 2))
            PanelStart.Top -= 40
            PanelStart.Left = CInt((Me.ClientSize.Width / 2) - (PanelStart.Width / 2))
            PanelStart.Visible = True
        End If

        'On Error GoTo 0
    End Sub

End Class
